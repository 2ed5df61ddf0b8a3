#!/bin/bash
# Builds every part into out/ and runs all tests under Mono (see README).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build ElveRix.slnx -nologo -v q
export ELVERIX_DB_RELOAD=1
. stubs/env.sh
dotnet test ElveRix.slnx --no-build -nologo -v q
