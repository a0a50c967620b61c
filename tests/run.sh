#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/StatREC.Tests/StatREC.Tests.vbproj -o out/tests -nologo -v q
runner="$(find "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3" -path '*net48/xunit.console.exe' | head -1)"
cd out/tests
MONO_IOMAP=all ProgramFiles="$(cd ../../stubs && pwd)" xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" StatREC.Tests.dll -parallel none -noshadow "$@"
