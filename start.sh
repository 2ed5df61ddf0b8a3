#!/bin/bash
# Starts the program as its users start it: ElveRix.exe, the login window (see README).
set -euo pipefail
cd "$(dirname "$0")"
[ -f out/ElveRix.exe ] || dotnet build ElveRix.slnx -nologo -v q
. stubs/env.sh
cd out && exec mono ElveRix.exe "$@"
