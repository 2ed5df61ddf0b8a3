# Sourced by start.sh and test.sh: the machine-side stand-ins the program needs under Linux.
# A display for WinForms (Xvfb), backslash paths as the code writes them (MONO_IOMAP).
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:77
    if ! xdpyinfo -display "$DISPLAY" >/dev/null 2>&1 && ! [ -e /tmp/.X11-unix/X77 ]; then
        (Xvfb "$DISPLAY" -screen 0 1366x768x24 -nolisten tcp >/dev/null 2>&1 &)
        sleep 1
    fi
fi
# The Solr stand-in and the Z39.50 server (Zebra) that the program reaches through its settings.
. stubs/solr/serve.sh
. stubs/zebra/serve.sh
