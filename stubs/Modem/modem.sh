#!/usr/bin/env bash
# Part of the modem stand-in.
#   modem.sh shim                                     builds bin/modem-shim.so (LD_PRELOAD it for the program)
#   modem.sh start LINK TYPE IMSI LOG [CALLER [SECS]] puts the modem on a pseudo-terminal linked at LINK, in the
#                                                     background (TYPE with _ for space, e.g. BSNL_3G)
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
case "$1" in
  shim)
    mkdir -p "$here/bin"
    gcc -shared -fPIC -o "$here/bin/modem-shim.so" "$here/modem-shim.c" -ldl ;;
  start)
    shift
    link="$1"; shift
    socat PTY,link="$link",raw,echo=0 EXEC:"mono $here/bin/Debug/net48/Modem.exe $*" &
    for _ in $(seq 50); do [ -e "$link" ] && break; sleep 0.1; done ;;
esac
