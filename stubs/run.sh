#!/usr/bin/env bash
# The start with stand-ins: builds the program, the radio module's stand-in (device/) and the pty
# shim (ptyshim.c), puts the stand-in on a pseudo-terminal linked at $PORT (/dev/ttyUSB9 unless
# set; $PEER is the peer address it pairs with), then runs the program under mono with the shim,
# on $DISPLAY or under xvfb-run where there is none. The stand-in stops when the program ends.
set -e
cd "$(dirname "$0")/.."
PORT=${PORT:-/dev/ttyUSB9}
if [ -e "$PORT" ] && [ ! -L "$PORT" ]; then
    echo "$PORT exists and is not a link: not replacing it" >&2
    exit 1
fi
dotnet build -nologo -v q src/LC2000Debugger.vbproj
dotnet build -nologo -v q stubs/device/Device.vbproj
mkdir -p stubs/bin
gcc -shared -fPIC -O2 -o stubs/bin/ptyshim.so stubs/ptyshim.c -ldl
socat pty,raw,echo=0,link="$PORT" EXEC:"mono $PWD/stubs/device/bin/Device.exe${PEER:+ $PEER}" &
SOCAT=$!
trap 'kill $SOCAT 2>/dev/null' EXIT
while [ ! -L "$PORT" ]; do sleep 0.1; done
export LD_PRELOAD=$PWD/stubs/bin/ptyshim.so
if [ -n "$DISPLAY" ]; then
    mono src/bin/Debug/net48/LC2000Debugger.exe
else
    xvfb-run -a mono src/bin/Debug/net48/LC2000Debugger.exe
fi
