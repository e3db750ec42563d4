#!/usr/bin/env bash
# Builds every part and runs all tests (under Xvfb, since the program's forms need a display).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build VoiceCallManager.slnx -nologo -v q
stubs/Modem/modem.sh shim
stubs/Hub/hosts.sh
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
status=0
shim="$PWD/stubs/Modem/bin/modem-shim.so"
# Each test assembly runs with the runner beside it, so the program's start folder (Application.StartupPath) is the
# test output, where its Data templates are.
for t in tests/*/bin/Debug/net48/*.Tests.dll; do
  cp "$(dirname "$runner")"/* "$(dirname "$t")"/
  (cd "$(dirname "$t")" && LD_PRELOAD="$shim" MONO_IOMAP=all timeout 900 xvfb-run -a mono xunit.console.exe "$(basename "$t")") || status=1
done
exit $status
