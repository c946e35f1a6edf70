#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under mono and xvfb-run.
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q || exit 1
cd tests/bin/Debug/net48
export MONO_IOMAP=all
xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe Tests.dll -noshadow -parallel none "$@"
