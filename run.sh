#!/bin/sh
# ./run.sh test    builds everything and runs all tests under Xvfb
# ./run.sh start   builds everything and starts GroundMonitoringDevice2 with its stand-ins (README.md)
set -e
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q
gcc -shared -fPIC -o stubs/SerialDevice/bin/ptyshim.so stubs/SerialDevice/ptyshim.c -ldl
export LD_PRELOAD="$PWD/stubs/SerialDevice/bin/ptyshim.so"
if [ "$1" = test ]; then
    exec xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/Tests.dll
fi
tmp=$(mktemp -d)
if [ -z "$BT_DEVICE_FILE" ]; then
    cp stubs/wclBluetooth/device.txt "$tmp/device.txt"
    export BT_DEVICE_FILE="$tmp/device.txt"
fi
socat pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link="$tmp/serial" &
pids=$!
trap 'kill $pids' EXIT
sleep 1
mono stubs/SerialDevice/bin/Debug/SerialDevice.exe "$tmp/serial" 123456 &
pids="$pids $!"
mono 002_GroundMonitoringDevice2/src/bin/Debug/GroundMonitoringDevice2.exe
