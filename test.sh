#!/usr/bin/env bash
# Builds and starts the site (start.sh), lays the test requisitions and runs the xunit tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
bash start.sh
PGPASSWORD=pharmacystore psql -h 127.0.0.1 -U pharmacystore -d pharmacystore -q -f tests/seed.sql
dotnet build tests/Tests.vbproj -nologo -v q
packages=$(dotnet nuget locals global-packages --list | sed 's/^[^:]*: //')
mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Debug/net48/Tests.dll
