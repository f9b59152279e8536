#!/usr/bin/env bash
# Starts the program against the stand-ins: socat makes the stand-in cable (a pseudo-terminal linked as
# ${METER_PORT:-/dev/ttyUSB0}, which Mono lists as a serial port) with the stand-in meter at its other end,
# and the program runs with the modem-lines stand-in preloaded. Needs a display (DISPLAY, or xvfb-run).
# Usage: bash stubs/start.sh [meter model, default YLM-D102H]
set -eu
top=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$top/src" -nologo -v q
dotnet build "$top/stubs/MeterStandIn" -nologo -v q
out=$top/src/bin/Debug/net48
port=${METER_PORT:-/dev/ttyUSB0}
[ -L "$port" ] && rm -f "$port"
socat pty,raw,echo=0,link="$port" \
  EXEC:"mono $top/stubs/MeterStandIn/bin/Debug/net48/MeterStandIn.exe ${1:-YLM-D102H}" &
cable=$!
trap 'kill $cable 2>/dev/null' EXIT
for _ in $(seq 100); do [ -e "$port" ] && break; sleep 0.1; done
cd "$out"
LD_PRELOAD="$out/libwinmm.so" mono LoudnessUtilitySoftware.exe
