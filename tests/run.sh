#!/bin/bash
# Builds both parts, the stand-ins of stubs/ and the tests, then runs the tests on the X display
# that DISPLAY names.
set -e
cd "$(dirname "$0")/.."
make -C stubs
dotnet build tests
LD_LIBRARY_PATH="$PWD/stubs" mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Debug/net48/Tests.dll -noshadow
