#!/usr/bin/env bash
# Builds and starts the site (start.sh), builds the tests and runs them against it, then stops
# the site. Exits non-zero when a test fails.
set -euo pipefail
cd "$(dirname "$0")"
./start.sh
dotnet build tests/Tests.vbproj -nologo -v:q
runner=$(dotnet nuget locals global-packages -l | sed "s/^global-packages: //")xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
status=0
MONO_IOMAP=all mono "$runner" tests/bin/Tests.dll -appdomains required | tee .run/tests.log || status=$?
./start.sh stop
awk -F'[:,] *' '/Tests +Total:/ { print "Tests: " ($2 - $4 - $6 - $8) " passed, " ($4 + $6) " failed, " $8 " skipped" }' .run/tests.log
exit "$status"
