#!/usr/bin/env bash
# Builds the program and its tests, runs them under Mono in Xvfb and prints "N passed, N failed".
set -u
cd "$(dirname "$0")"
dotnet build PartTests.vbproj -nologo -v q || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
rm -f result.xml
xvfb-run -a -s "-screen 0 1280x900x24" env MONO_IOMAP=all \
  mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" bin/Debug/net48/PartTests.dll \
  -noshadow -parallel none -xml result.xml
rc=$?
[ -f result.xml ] || exit 1
grep -o 'passed="[0-9]*" failed="[0-9]*"' result.xml | head -1 | sed 's/passed="\([0-9]*\)" failed="\([0-9]*\)"/\1 passed, \2 failed/'
exit $rc
