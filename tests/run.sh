#!/usr/bin/env bash
# Builds TeldeRix, its stand-ins and its tests, then runs the tests under Mono: under Xvfb where
# there is no display, and with the pty shim that lets Mono's SerialPort open a virtual port.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/TeldeRix.Tests -nologo -v q -clp:ErrorsOnly
mkdir -p stubs/MT500/bin
gcc -shared -fPIC -o stubs/MT500/bin/ptyshim.so stubs/MT500/ptyshim.c -ldl
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :97 -screen 0 1700x1000x24 & xvfb=$!
    trap 'kill $xvfb' EXIT
    export DISPLAY=:97
    while [ ! -e /tmp/.X11-unix/X97 ]; do sleep 0.1; done
fi
LD_PRELOAD="$PWD/stubs/MT500/bin/ptyshim.so" dotnet test tests/TeldeRix.Tests --no-build
