#!/usr/bin/env bash
# Builds and starts the program (on a virtual display when none is set).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build 003_VoiceCallManager/src/VoiceCallManager.vbproj -nologo -v q
export MONO_IOMAP=all
exe=003_VoiceCallManager/src/bin/Debug/net48/VoiceCallManager.exe
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a mono "$exe"; else exec mono "$exe"; fi
