#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests with the xunit console runner under
# Mono on a virtual display.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/Mapdraw8.Tests -nologo -v q
runner=$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -name xunit.console.exe -path '*net48*' | head -n 1)
# The program writes its settings under the user's config folder: the tests get a fresh one.
export XDG_CONFIG_HOME=$(mktemp -d)
# no-gdb-backtrace: a native crash ends Mono at once; its crash report could hang otherwise.
MONO_DEBUG=no-gdb-backtrace MONO_IOMAP=all timeout 300 xvfb-run -a -s "-screen 0 1600x1200x24" mono "$runner" tests/Mapdraw8.Tests/bin/Debug/net48/Mapdraw8.Tests.dll -noshadow -verbose
