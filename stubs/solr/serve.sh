# Sourced by stubs/env.sh: starts the Solr stand-in (solr_server.py) on 127.0.0.1 port
# ${ELVERIX_SOLR_PORT:-8983} unless one is listening there; its documents go to out/servers/solr.
solr_port=${ELVERIX_SOLR_PORT:-8983}
if ! (exec 3<>/dev/tcp/127.0.0.1/$solr_port) 2>/dev/null; then
    mkdir -p out/servers
    setsid python3 stubs/solr/solr_server.py "$solr_port" out/servers/solr >/dev/null 2>&1 &
    for _ in 1 2 3 4 5 6 7 8 9 10; do
        (exec 3<>/dev/tcp/127.0.0.1/$solr_port) 2>/dev/null && break
        sleep 0.3
    done
fi
