# Sourced by stubs/env.sh: starts Zebra, the Z39.50 server (zebra.cfg), on 127.0.0.1 port
# ${ELVERIX_Z3950_PORT:-2100} unless one is listening there; its registers go to out/servers/zebra.
zebra_port=${ELVERIX_Z3950_PORT:-2100}
if ! (exec 3<>/dev/tcp/127.0.0.1/$zebra_port) 2>/dev/null; then
    zebra_dir=$PWD/out/servers/zebra
    mkdir -p "$zebra_dir/reg" "$zebra_dir/shadow"
    cp stubs/zebra/zebra.cfg stubs/zebra/elverix.abs stubs/zebra/passwd "$zebra_dir/"
    (cd "$zebra_dir" && setsid zebrasrv -c zebra.cfg -l zebra.log "tcp:127.0.0.1:$zebra_port" >/dev/null 2>&1 &)
    for _ in 1 2 3 4 5 6 7 8 9 10; do
        (exec 3<>/dev/tcp/127.0.0.1/$zebra_port) 2>/dev/null && break
        sleep 0.3
    done
fi
