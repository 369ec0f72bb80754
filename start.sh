#!/usr/bin/env bash
# Starts the tool with the CAT313 stand-in behind a pty linked as COM<port> in the program's
# folder, and ends the stand-in when the tool ends.
# Usage: bash start.sh [port number, default 3] [applied-voltage file, default volts.txt here]
set -e
top=$(cd "$(dirname "$0")" && pwd)
port=${1:-3}
volts=$(realpath -m "${2:-volts.txt}")
dotnet build "$top/stubs/Cat313Stub.vbproj"
dotnet build "$top/src/WindowsApplication1.vbproj"
stubs=$top/stubs/bin/Debug/net48
cd "$top/src/bin/Debug/net48"
socat pty,link=COM$port,raw,echo=0 EXEC:"mono $stubs/Cat313Stub.exe $volts" &
trap "kill $!" EXIT
while [ ! -e COM$port ]; do sleep 0.1; done
MONO_IOMAP=all LD_PRELOAD=$stubs/modemshim.so mono WindowsApplication1.exe
