#!/bin/bash
# Builds every project and runs all tests. Windows Forms needs a display: xvfb-run -a bash test.sh
set -e
cd "$(dirname "$0")"
export MONO_IOMAP=all
for p in 002_GDSs/tests 002_GDSs/example 001_FileWatchXP/tests; do
    dotnet build "$p" -c Release -nologo -v q
done
mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    002_GDSs/tests/bin/Release/net48/GDSs.Tests.dll \
    001_FileWatchXP/tests/bin/Release/net48/FileWatchXP.Tests.dll -parallel none
