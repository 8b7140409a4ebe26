#!/bin/bash
# Installs what is missing, starts PostgreSQL, builds, starts the web host (for the tests that go
# through HTTP) and runs every test with xunit's console runner under Mono.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
"$root/scripts/install.sh"
"$root/scripts/db.sh"
dotnet build "$root/tests/Tests.vbproj" -nologo -v q
"$root/scripts/host.sh"
trap '"$root/scripts/host.sh" stop' EXIT
packages="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')"
cd "$root/tests/bin"
set +e
mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" Tests.dll | tee "$root/.run/xunit.log"
rc=${PIPESTATUS[0]}
awk '/Total:/ { gsub(",", ""); print "tests: " ($3 - $5 - $7 - $9) " passed, " ($5 + $7) " failed" }' "$root/.run/xunit.log"
exit $rc
