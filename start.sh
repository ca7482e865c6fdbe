#!/bin/bash
# Builds and starts the program under Mono (in a virtual X display when there is none).
set -e
cd "$(dirname "$0")"
export PATH="$PWD/stubs/shutdown:$PATH"  # the stand-in shutdown: no run powers the machine off
dotnet build src -nologo -v q
export MONO_IOMAP=all LANG=C.UTF-8
cd src/bin/Debug/net48
if [ -z "$DISPLAY" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" mono GetAlibaba.exe; fi
exec mono GetAlibaba.exe
