# Sourced by stubs/env.sh. A printer for the program (a device): Debian's CUPS with cups-pdf, which
# writes each print job as a PDF under ~/PDF. Without any printer, Mono's PageSettings.PaperSize
# throws, and the print screens read it. Set up once, as root (as CI and the sessions run).
if command -v cupsd >/dev/null 2>&1 && [ "$(id -u)" = 0 ]; then
    pgrep -x cupsd >/dev/null || cupsd
    if ! lpstat -v PDF >/dev/null 2>&1; then
        lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
        lpadmin -d PDF
    fi
fi
