#!/usr/bin/env bash
# Builds the program, the stand-in, the shim and the tests, then runs the tests under Mono from
# their output folder (the runner's folder is fmMain's AppPath there); starts Xvfb if no display.
set -e
cd "$(dirname "$0")"
dotnet build Tests.vbproj
cd bin/Debug/net48
if [ -z "$DISPLAY" ]; then
    Xvfb :97 -nolisten tcp >/dev/null 2>&1 &
    trap "kill $!" EXIT
    export DISPLAY=:97
    sleep 1
fi
MONO_IOMAP=all LD_PRELOAD=$PWD/../../../../stubs/bin/Debug/net48/modemshim.so \
    mono xunit.console.exe Tests.dll -parallel none
