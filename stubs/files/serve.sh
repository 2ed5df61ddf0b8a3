# Sourced by stubs/env.sh: the file server that lib_picparameter and lib_fileurl name (covers,
# patron photos, logos, uploads) and the mail sink, all Debian packages on 127.0.0.1: FTP with
# the credentials in lib_picparameter (python3-pyftpdlib, port 21) and HTTP (python3's
# http.server, port 80) over the same folder out/servers/files, and an SMTP server that keeps
# every mail it receives in the Maildir out/servers/mail (python3-aiosmtpd, port 25).
mkdir -p out/servers/files out/servers/mail/cur out/servers/mail/new out/servers/mail/tmp
# The pages the server holds from the start (the news and helpdesk pages of the shell's home window).
cp -rn stubs/files/pages/. out/servers/files/
soap_start 21 /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -d out/servers/files -u elverix -P elverix -w
soap_start 80 /usr/bin/python3 -m http.server --bind 127.0.0.1 --directory out/servers/files 80
soap_start 25 /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox out/servers/mail
