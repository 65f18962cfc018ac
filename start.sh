#!/usr/bin/env bash
# Starts the MT500 device stand-in on a virtual serial port with the given memory file, then
# TeldeRix, under Xvfb where there is no display. The program lists the port as /dev/ttyUSB0.
#   usage: ./start.sh [memory file]      (default: stubs/MT500/sample.txt)
set -eu
cd "$(dirname "$0")"
memory=$(realpath "${1:-stubs/MT500/sample.txt}")
port=${MT500_PORT:-/dev/ttyUSB0}
device=$(mktemp -u /tmp/mt500-device.XXXXXX)
dotnet build src/TeldeRix.vbproj -nologo -v q -clp:ErrorsOnly
dotnet build stubs/MT500/MT500.vbproj -nologo -v q -clp:ErrorsOnly
mkdir -p stubs/MT500/bin && gcc -shared -fPIC -o stubs/MT500/bin/ptyshim.so stubs/MT500/ptyshim.c -ldl
pids=()
trap 'kill "${pids[@]}" 2>/dev/null || true' EXIT
socat pty,raw,echo=0,link="$port" pty,raw,echo=0,link="$device" & pids+=($!)
while [ ! -e "$port" ] || [ ! -e "$device" ]; do sleep 0.1; done
mono stubs/MT500/bin/Debug/net48/MT500.exe "$device" "$memory" & pids+=($!)
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :99 -screen 0 1700x1000x24 & pids+=($!)
    export DISPLAY=:99
fi
LD_PRELOAD="$PWD/stubs/MT500/bin/ptyshim.so" mono src/bin/Debug/net48/TeldeRix.exe
