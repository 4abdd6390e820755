#!/bin/bash
# Builds every part into bin/ and runs all tests under Xvfb; prints the runner's summary.
set -o pipefail
cd "$(dirname "$0")"
dotnet build Dorios.slnx -v q -nologo || exit 1
gcc -shared -fPIC -o bin/Dorios/libwinmm.so stubs/winmm/winmm.c || exit 1
cp bin/Dorios/libwinmm.so tests/bin/Debug/net48/
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
MONO_IOMAP=all xvfb-run -a mono "$RUNNER" tests/bin/Debug/net48/Tests.dll -parallel none -noshadow
