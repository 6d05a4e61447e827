#!/bin/bash
# Builds the program, its library and the tests, makes the database stand-in anew (stubs/) and runs
# every test under Mono, on an X display (a private Xvfb when DISPLAY is not set).
set -e
cd "$(dirname "$0")"
dotnet build tests/JKSprawdzarkaStanow.Tests -nologo -v q
./stubs/utworz_baze.sh
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :97 -screen 0 1280x800x24 >/dev/null 2>&1 &
    trap "kill $!" EXIT
    export DISPLAY=:97
    sleep 1
fi
MONO_IOMAP=all timeout 900 mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/JKSprawdzarkaStanow.Tests/bin/Debug/net48/JKSprawdzarkaStanow.Tests.dll -parallel none
