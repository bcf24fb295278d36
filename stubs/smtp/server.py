#!/usr/bin/python3
"""Stand-in for the mail server that Mailer names (smtp.mail.yahoo.com, port 587).

A small SMTP server on 127.0.0.1:587 on aiosmtpd: it offers STARTTLS with the given certificate,
accepts any sign-in (sign-in services are not rebuilt) and writes each message it receives, as
received, to a file of its own in the given folder.
Usage: server.py FOLDER CERT.pem KEY.pem
"""
import asyncio
import os
import ssl
import sys
import uuid

from aiosmtpd.smtp import SMTP, AuthResult

folder, cert, key = sys.argv[1:4]


class Store:
    async def handle_DATA(self, server, session, envelope):
        with open(os.path.join(folder, uuid.uuid4().hex + ".eml"), "wb") as message:
            message.write(envelope.original_content)
        return "250 Message accepted"


def accept_sign_in(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=True)


# Mono's client offers only TLS 1.0 with SHA-1 signatures.
context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
context.minimum_version = ssl.TLSVersion.TLSv1
context.set_ciphers("DEFAULT:@SECLEVEL=0")
context.load_cert_chain(cert, key)

loop = asyncio.new_event_loop()
loop.run_until_complete(loop.create_server(
    lambda: SMTP(Store(), hostname="smtp.mail.yahoo.com", tls_context=context,
                 authenticator=accept_sign_in),
    "127.0.0.1", 587))
loop.run_forever()
