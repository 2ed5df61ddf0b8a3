# Sourced by start.sh and test.sh: the machine-side stand-ins the program needs under Linux.
# A display for WinForms (Xvfb), backslash paths as the code writes them (MONO_IOMAP), the Windows
# DLL stand-ins.
export MONO_IOMAP=all
# The regional settings of the Thai Windows the program was written for: the current culture th-TH,
# whose Thai Buddhist calendar and d/M/yyyy reading the code relies on when it turns the server's
# Buddhist-era yyyyMMdd dates into dates (CDate of to_ShortDate, ParseExact with CurrentCulture).
export LANG=th_TH.UTF-8
# The WinForms WebBrowser's engine: stubs/mono-webkit (out/mono-webkit.dll), which Mono loads for "webkit".
export MONO_BROWSER_ENGINE=webkit
# The Windows DLL stand-ins (libuser32.so, libwininet.so) in out/, for the modules in its sub-folders.
export LD_LIBRARY_PATH="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)/out${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
# Tahoma and Marlett, the fonts the forms name (Wine's, from fonts-wine; see stubs/fonts).
export FONTCONFIG_FILE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)/fonts/fonts.conf"
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:77
    if ! xdpyinfo -display "$DISPLAY" >/dev/null 2>&1; then
        # A socket or lock left by an Xvfb that no longer runs would stop the new one.
        rm -f /tmp/.X11-unix/X77 /tmp/.X77-lock
        (Xvfb "$DISPLAY" -screen 0 1366x768x24 -nolisten tcp >/dev/null 2>&1 &)
        for i in $(seq 50); do xdpyinfo -display "$DISPLAY" >/dev/null 2>&1 && break; sleep 0.2; done
    fi
fi
# The database: MariaDB in Oracle mode on 127.0.0.1:1521, database $ELVERIX_DB (stubs/mariadb/start.sh).
bash "$(dirname "${BASH_SOURCE[0]}")/mariadb/start.sh"
# The Solr stand-in and the Z39.50 server (Zebra) that the program reaches through its settings.
. stubs/solr/serve.sh
. stubs/zebra/serve.sh
# A printer (Debian's CUPS with cups-pdf) for the print screens and the report viewer.
. stubs/printer/serve.sh
# The web-service stand-ins, the file server and the mail sink (see README).
. stubs/soap/serve.sh
. stubs/files/serve.sh
