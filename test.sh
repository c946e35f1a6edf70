#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under mono, xvfb-run and openbox.
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q || exit 1
cd tests/bin/Debug/net48
export MONO_IOMAP=all
xvfb-run -a sh -c '(openbox >/dev/null 2>&1 &); sleep 1; exec mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe Tests.dll -noshadow -parallel none "$@"' sh "$@"
