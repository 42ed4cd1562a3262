"""Local SMTP server for the tests: STARTTLS with the given certificate, AUTH with one login.

Usage: smtpserver.py CERT KEY USER PASSWORD OUTDIR
Prints the port it listens on (127.0.0.1), writes each message it receives to OUTDIR/msgN.eml,
and stops when its standard input closes.
"""
import os
import socket
import ssl
import sys

from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult, LoginPassword

cert, key, user, password, outdir = sys.argv[1:6]


class Handler:
    async def handle_DATA(self, server, session, envelope):
        path = os.path.join(outdir, "msg%d.eml" % len(os.listdir(outdir)))
        with open(path + ".tmp", "wb") as f:
            f.write(envelope.original_content)
        os.rename(path + ".tmp", path)
        return "250 OK"


def authenticator(server, session, envelope, mechanism, auth_data):
    ok = (isinstance(auth_data, LoginPassword)
          and auth_data.login.decode() == user and auth_data.password.decode() == password)
    return AuthResult(success=ok)


context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.load_cert_chain(cert, key)
# Mono's SmtpClient asks for TLS 1.0 (SslProtocols.Default), which OpenSSL 3 allows only at level 0.
context.minimum_version = ssl.TLSVersion.TLSv1
context.set_ciphers("DEFAULT:@SECLEVEL=0")
with socket.socket() as s:
    s.bind(("127.0.0.1", 0))
    port = s.getsockname()[1]
controller = Controller(Handler(), hostname="127.0.0.1", port=port, tls_context=context,
                        require_starttls=True, authenticator=authenticator, auth_require_tls=True)
controller.start()
print(port, flush=True)
sys.stdin.read()
controller.stop()
