#!/usr/bin/env python3
"""The mail sink on the submission port (587) with STARTTLS, a stand-in for the library's mail
server (Serial Control's claim e-mail sends there with EnableSsl and the sender's password). It is
Debian's aiosmtpd (python3-aiosmtpd) keeping every mail in the Maildir MAILDIR, as the port-25
sink does, with what its command line can't set: TLS 1.0, the only version Mono's SmtpClient
offers, and AUTH, which it sends whenever the server offers it: any login is accepted. Each mail
gets a Received header naming the port and ESMTPSA (STARTTLS and AUTH, RFC 3848).
Usage: mailsink.py HOST PORT CERTFILE KEYFILE MAILDIR
"""
import asyncio
import ssl
import sys

from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import SMTP, AuthResult

host, port, certfile, keyfile, maildir = sys.argv[1:6]

tls = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
tls.minimum_version = ssl.TLSVersion.TLSv1
tls.set_ciphers("DEFAULT:@SECLEVEL=0")
tls.load_cert_chain(certfile, keyfile)


class Sink(Mailbox):
    def prepare_message(self, session, envelope):
        message = super().prepare_message(session, envelope)
        protocol = "ESMTPSA" if session.authenticated else "ESMTPS" if session.ssl else "ESMTP"
        message["Received"] = f"from {session.host_name} by {host} port {port} with {protocol}"
        return message


def accept(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=True)


handler = Sink(maildir)
loop = asyncio.new_event_loop()
loop.run_until_complete(loop.create_server(
    lambda: SMTP(handler, tls_context=tls, authenticator=accept), host, int(port)))
loop.run_forever()
