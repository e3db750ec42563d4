#!/usr/bin/env bash
# Builds and starts the program (on a virtual display when none is set). With VCM_MODEM set to a device type
# (for example BSNL_3G), the modem stand-in is put on /dev/ttyUSB0 first (see stubs/Modem/modem.sh).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build VoiceCallManager.slnx -nologo -v q
stubs/Modem/modem.sh shim
stubs/Hub/hosts.sh
export MONO_IOMAP=all LD_PRELOAD="$PWD/stubs/Modem/bin/modem-shim.so"
if [ -n "${VCM_MODEM:-}" ]; then
  stubs/Modem/modem.sh start /dev/ttyUSB0 "$VCM_MODEM" "${VCM_IMSI:-404450000000001}" "${VCM_MODEM_LOG:-$PWD/modem.log}" ${VCM_CALLER:-}
fi
if [ -n "${VCM_HUB:-}" ]; then mono stubs/Hub/bin/Debug/net48/Hub.exe "$VCM_HUB" & fi
exe=VoiceCallManager/src/bin/Debug/net48/VoiceCallManager.exe
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1280x900x24" mono "$exe"; else exec mono "$exe"; fi
