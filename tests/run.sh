#!/usr/bin/env bash
# Builds the site (src/), the stand-ins (stubs/) and the tests, then runs the tests under Mono with xunit's console
# runner. Each test class's fixture starts the site through host/start.sh on free loopback ports.
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
cd "$top"
export MONO_IOMAP=all
dotnet build tests/Tests.vbproj -nologo -clp:ErrorsOnly
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: *//')
status=0
mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Tests.dll -xml tests/bin/results.xml || status=$?
summary=$(grep -o '<assembly [^>]*>' tests/bin/results.xml | head -1)
passed=$(sed -n 's/.* passed="\([0-9]*\)".*/\1/p' <<< "$summary")
failed=$(sed -n 's/.* failed="\([0-9]*\)".*/\1/p' <<< "$summary")
echo "${passed:-0} passed, ${failed:-0} failed"
exit $status
