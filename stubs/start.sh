#!/usr/bin/env bash
# Starts the program with its stand-ins: builds it beside the DataReceived launcher, links the
# rotator-controller stand-in to a pty named COM5 in the program's folder, then runs the program
# through the launcher with the pty ioctl library preloaded. Needs an X display (xvfb-run where none).
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build -v q "$root/stubs/SerialLauncher" >/dev/null
dotnet build -v q "$root/stubs/RotatorController" >/dev/null
cd "$root/stubs/SerialLauncher/bin/Debug/net48"
socat pty,link=COM5,rawer,echo=0 EXEC:"mono $root/stubs/RotatorController/bin/Debug/net48/RotatorController.exe" &
controller=$!
trap 'kill $controller 2>/dev/null' EXIT
while [ ! -e COM5 ]; do sleep 0.1; done
LANG=C.UTF-8 MONO_IOMAP=all LD_PRELOAD="$PWD/libptyioctl.so" mono SerialLauncher.exe VALSAVAN.exe
