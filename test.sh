#!/bin/bash
# Builds the program and the tests, then runs the tests under Mono in a virtual X display.
set -e
cd "$(dirname "$0")"
export PATH="$PWD/stubs/shutdown:$PATH"  # the stand-in shutdown: no run powers the machine off
dotnet build tests/GetAlibaba.Tests -nologo -v q
export MONO_IOMAP=all LANG=C.UTF-8
# A fresh HOME: Mono's file dialog keeps its last folder in ~/.mono and hangs when that folder is gone.
HOME=$(mktemp -d) xvfb-run -a -s "-screen 0 1280x1024x24" mono tests/GetAlibaba.Tests/bin/Debug/net48/GetAlibaba.Tests.exe "$@"
