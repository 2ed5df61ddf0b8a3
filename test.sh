#!/bin/bash
# Builds every part into out/ and runs all tests under Mono (see README).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build ElveRix.slnx -nologo -v q
export ELVERIX_DB_RELOAD=1
. stubs/env.sh
# One test project at a time: they share the one database and its seeded patrons, items and officer.
# A test that hangs (a message box nobody answers) is stopped and fails instead of holding CI.
dotnet test ElveRix.slnx --no-build -nologo -v q -m:1 --blame-hang-timeout 10m --blame-hang-dump-type none
