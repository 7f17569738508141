#!/usr/bin/env bash
# Builds the solution and runs the xunit tests under Mono; ends with the line "N passed, N failed".
# Needs an X display in DISPLAY (the tests open Windows Forms).
set -u
cd "$(dirname "$0")/.."
dotnet build SmartIMSSQLClientSocket.sln -nologo -v q -clp:ErrorsOnly || exit 1
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
mkdir -p tests/out
mono --debug "$runner" tests/SmartIMSSQLClientSocket.Tests/bin/Debug/net48/SmartIMSSQLClientSocket.Tests.dll \
  -parallel none -noshadow -xml tests/out/xunit.xml
rc=$?
passed=$(grep -o 'passed="[0-9]*"' tests/out/xunit.xml 2>/dev/null | head -1 | tr -dc 0-9)
failed=$(grep -o 'failed="[0-9]*"' tests/out/xunit.xml 2>/dev/null | head -1 | tr -dc 0-9)
echo "${passed:-0} passed, ${failed:-0} failed"
exit $rc
