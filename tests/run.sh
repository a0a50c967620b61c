#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono and Xvfb.
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/StatREC.Tests/StatREC.Tests.vbproj -o out/tests -nologo -v q -clp:NoSummary || exit 1
# The runner sits beside the program, which finds its folders next to the entry assembly; one
# application domain, so that no domain unload stops a run that passed.
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* out/tests/
cd out/tests
MONO_IOMAP=all ProgramFiles="$(cd ../../stubs && pwd)" xvfb-run -a -s "-screen 0 1280x1024x24" \
  timeout 2400 mono xunit.console.exe StatREC.Tests.dll -parallel none -noshadow -appdomains denied "$@" | tee xunit.log
rc=${PIPESTATUS[0]}
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' xunit.log | tail -1 |
  awk -F'[:,] *' '{print $2-$4-$6-$8 " passed, " $4+$6 " failed, " $8 " skipped"}'
exit $rc
