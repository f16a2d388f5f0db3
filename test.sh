#!/bin/bash
# Builds DST and its tests, then runs them under Mono (needs DISPLAY: an X server such as Xvfb).
set -e
. "$(dirname "$0")/env.sh"
dotnet build "$ROOT/tests/DST.Tests.vbproj" -v q -nologo
cd "$ROOT/tests/bin/Debug/net48"
mono xunit.console.exe DST.Tests.dll "$@"
