# Sourced by stubs/env.sh: the file server that lib_picparameter and lib_fileurl name (covers,
# patron photos, logos, uploads) and the mail sink, all Debian packages on 127.0.0.1: FTP with
# the credentials in lib_picparameter (python3-pyftpdlib, port 21) and HTTP (python3's
# http.server, port 80, which also takes uploads by POST: stubs/files/httpfiles.py) over the same
# folder out/servers/files, and an SMTP server that keeps
# every mail it receives in the Maildir out/servers/mail (python3-aiosmtpd, port 25), also on the
# submission port 587 with STARTTLS (stubs/files/mailsink.py).
mkdir -p out/servers/files out/servers/mail/cur out/servers/mail/new out/servers/mail/tmp
# The pages the server holds from the start (the news and helpdesk pages of the shell's home window)
# and the server-status page, cgi-bin/monitor.py, that the HTTP side runs as CGI.
cp -rn stubs/files/pages/. out/servers/files/
soap_start 21 /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -d out/servers/files -u elverix -P elverix -w
soap_start 80 /usr/bin/python3 stubs/files/httpfiles.py 127.0.0.1 80 out/servers/files
soap_start 25 /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox out/servers/mail
# The certificate of port 587, made once for the names the settings give the host (127.0.0.1,
# localhost; 127.0.0.1 also as a DNS name, the only kind Mono matches the host against), with a
# subject of its own, and trusted by Mono (its BoringSSL store of the user, the folder that
# `cert-sync --user` fills, which needs no root; cert-sync itself would drop the others it holds).
if [ ! -f out/servers/smtp-tls.key ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/O=ElveRix mail sink $(date +%s%N)/CN=localhost" \
        -addext "subjectAltName=DNS:localhost,DNS:127.0.0.1,IP:127.0.0.1" \
        -keyout out/servers/smtp-tls.key -out out/servers/smtp-tls.crt 2>/dev/null
fi
mail_trust="${XDG_CONFIG_HOME:-$HOME/.config}/.mono/new-certs/Trust"
mkdir -p "$mail_trust"
cp out/servers/smtp-tls.crt "$mail_trust/$(openssl x509 -hash -noout -in out/servers/smtp-tls.crt).0"
soap_start 587 /usr/bin/python3 stubs/files/mailsink.py 127.0.0.1 587 out/servers/smtp-tls.crt out/servers/smtp-tls.key out/servers/mail
