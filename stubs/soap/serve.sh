# Sourced by stubs/env.sh: starts the web-service stand-ins on 127.0.0.1 unless one is listening
# on its port already (the ports are the ones db/seed/services.sql and the app configs name):
# lmsservice 8091, walaiclm3service 8092, authservice 8093, NORVILORService 8094 (Python, data in
# out/servers/) and IndexHost 8095 (the index services' own code, out/IndexHost.exe). The database
# ones use ELVERIX_DB (default wulibph4) on 127.0.0.1:1521 as the program's own user.
soap_db=${ELVERIX_DB:-wulibph4}
soap_dbpwd='<DB_PASSWORD>'
soap_start() {  # PORT COMMAND...
    local port=$1; shift
    (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && return 0
    mkdir -p out/servers
    setsid "$@" >>out/servers/stand-ins.log 2>&1 &
    for _ in 1 2 3 4 5 6 7 8 9 10 11 12 13 14 15 16 17 18 19 20; do
        (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break
        sleep 0.3
    done
}
soap_start 8091 /usr/bin/python3 stubs/lmsservice/server.py 8091 out/servers
soap_start 8092 /usr/bin/python3 stubs/walaiclm3service/server.py 8092 out/servers
soap_start 8093 /usr/bin/python3 stubs/authservice/server.py 8093 out/servers
soap_start 8094 /usr/bin/python3 stubs/NORVILORService/server.py 8094 127.0.0.1 1521 "$soap_db" dbalib "$soap_dbpwd"
if [ -f out/IndexHost.exe ]; then
    soap_start 8095 mono out/IndexHost.exe 8095 127.0.0.1 "$soap_db" dbalib "$soap_dbpwd"
fi
