#!/bin/bash
# Stand-in for the Oracle server: starts Debian's MariaDB in Oracle mode on 127.0.0.1:1521 (the
# port DbExecute names) with its own data folder, unless it is already running, and makes sure the
# database named by ELVERIX_DB (default wulibph4, the default connection's service) exists with
# the schema and seed of the repo's db/ folder. ELVERIX_DB_RELOAD=1 loads them afresh.
# Run by stubs/env.sh; one server is shared by every checkout on this machine.
set -euo pipefail
shopt -s nullglob
here="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
repo="$(cd "$here/../.." && pwd)"
dir="${ELVERIX_DBDIR:-/var/tmp/elverix-mariadb}"
db="${ELVERIX_DB:-wulibph4}"
sock="$dir/mariadb.sock"
me="$(id -un)"
sql() { mariadb --no-defaults --socket="$sock" -u "$me" "$@"; }

mkdir -p "$dir"
exec 9>"$dir.lock"
flock 9

if ! sql -e "select 1" >/dev/null 2>&1; then
    if [ ! -d "$dir/data/mysql" ]; then
        mariadb-install-db --no-defaults --datadir="$dir/data" --user="$me" --lower-case-table-names=1 \
            --auth-root-authentication-method=socket --auth-root-socket-user="$me" --skip-test-db >"$dir/install.log" 2>&1
    fi
    (setsid mariadbd --no-defaults --datadir="$dir/data" --socket="$sock" --pid-file="$dir/mariadb.pid" \
        --log-error="$dir/error.log" --user="$me" --bind-address=127.0.0.1 --port=1521 \
        --sql-mode=ORACLE,EMPTY_STRING_IS_NULL,NO_BACKSLASH_ESCAPES --lower-case-table-names=1 \
        --character-set-server=utf8mb4 --collation-server=utf8mb4_bin --skip-log-bin \
        --max-connections=1000 --max-allowed-packet=256M --group-concat-max-len=1048576 \
        --innodb-buffer-pool-size=512M --innodb-flush-log-at-trx-commit=2 --default-time-zone=SYSTEM \
        </dev/null >/dev/null 2>&1 9>&- &)
    for _ in $(seq 60); do sql -e "select 1" >/dev/null 2>&1 && break; sleep 0.5; done
    sql -e "select 1" >/dev/null || { tail -20 "$dir/error.log" >&2; exit 1; }
    # The account the program logs in with: user dbalib and the password literal each of its
    # connection strings holds for a normal service (FrmLogin's DbExecute; IndexApp, IndexSolr and
    # IndexZ39 have their own).
    auth="mysql_native_password USING PASSWORD('<DB_PASSWORD>')"
    for pw in '<db-password>' 'YOUR_PASSWORD_2' '<password>'; do auth="$auth OR mysql_native_password USING PASSWORD('$pw')"; done
    sql -e "DROP USER IF EXISTS ''@'localhost', ''@'$(hostname)';
        CREATE OR REPLACE USER 'dbalib'@'%' IDENTIFIED VIA $auth;
        CREATE OR REPLACE USER 'dbalib'@'localhost' IDENTIFIED VIA $auth;
        GRANT ALL ON \`wulibph4%\`.* TO 'dbalib'@'%';
        GRANT ALL ON \`wulibph4%\`.* TO 'dbalib'@'localhost';"
fi

if [ "${ELVERIX_DB_RELOAD:-0}" = 1 ] || [ -z "$(sql -N -e "select 1 from information_schema.schemata where schema_name='$db'")" ]; then
    # Tables and seed are plain statements; routine files end each unit with a lone "/" as in SQL*Plus.
    routines() { for f in "$@"; do echo 'DELIMITER $$'; sed 's#^/$#$$#' "$f"; echo; echo 'DELIMITER ;'; done; }
    {
        echo "DROP DATABASE IF EXISTS \`$db\`; CREATE DATABASE \`$db\`; USE \`$db\`;"
        routines "$here"/oracle_functions.sql
        cat "$repo"/db/tables/*.sql
        routines "$repo"/db/routines/*.sql
        cat "$repo"/db/seed/*.sql
    } | sql --default-character-set=utf8mb4 >/dev/null
fi
