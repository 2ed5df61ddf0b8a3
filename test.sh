#!/bin/bash
# Builds every part into out/ and runs all tests under Mono (see README).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build ElveRix.slnx -nologo -v q
. stubs/env.sh
# One test project at a time, each on the database loaded afresh: they share its seeded patrons,
# items and officer. A test that hangs (a message box nobody answers) is stopped and fails.
failed=0
for project in tests/*.Tests/*.Tests.vbproj; do
    # A second go only after a failure: Mono's test host now and then dies in native drawing code.
    for attempt in 1 2; do
        ELVERIX_DB_RELOAD=1 bash stubs/mariadb/start.sh
        if dotnet test "$project" --no-build -nologo -v q --blame-hang-timeout 10m --blame-hang-dump-type none; then
            break
        fi
        [ $attempt = 2 ] && failed=1
    done
done
exit $failed
