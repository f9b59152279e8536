#!/usr/bin/env bash
# Builds the program and runs the tests. Needs a display (DISPLAY, or xvfb-run), socat, and root: the
# stand-in cable for the tests is a socat pair linked as /dev/ttyUSB7 (the program's port) and
# /tmp/ylm-test-meter (where the tests play the meter). The test host gets the modem-lines stand-in.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here" -nologo
for link in /dev/ttyUSB7 /tmp/ylm-test-meter; do [ -L "$link" ] && rm -f "$link"; done
socat pty,raw,echo=0,link=/dev/ttyUSB7 pty,raw,echo=0,link=/tmp/ylm-test-meter &
cable=$!
trap 'kill $cable' EXIT
for _ in $(seq 100); do [ -e /dev/ttyUSB7 ] && [ -e /tmp/ylm-test-meter ] && break; sleep 0.1; done
LD_PRELOAD="$here/bin/Debug/net48/libwinmm.so" dotnet test "$here" --no-build -nologo "$@"
