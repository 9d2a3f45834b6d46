# Stand-in for the mail server that FastMail's bug window sends its report to: SMTP on 127.0.0.1,
# STARTTLS with a self-signed certificate for localhost that Mono is made to trust, and AUTH LOGIN
# or PLAIN for one user and password. Each accepted message is stored in FOLDER and printed.
# The work is done by Debian's python3-aiosmtpd; run it with /usr/bin/python3.
# Usage: /usr/bin/python3 stubs/smtp_server.py USER PASSWORD FOLDER
import os, ssl, subprocess, sys, threading, time
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

user, password, folder = sys.argv[1:4]
here = os.path.dirname(os.path.abspath(__file__))
cert, key = os.path.join(here, "localhost.pem"), os.path.join(here, "localhost.key")
if not os.path.exists(cert):
    # A subject of its own, so that Mono does not take an older stand-in's certificate as its issuer.
    subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "3650",
                    "-subj", "/CN=localhost/O=stand-in %d" % time.time_ns(), "-addext", "subjectAltName=DNS:localhost",
                    "-keyout", key, "-out", cert], check=True, capture_output=True)
    subprocess.run(["cert-sync", "--user", cert], check=True, capture_output=True)

context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
# Mono's SmtpClient speaks only old TLS.
context.minimum_version = ssl.TLSVersion.TLSv1
context.set_ciphers("DEFAULT:@SECLEVEL=0")
context.load_cert_chain(cert, key)


def authenticate(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=auth_data.login == user.encode() and auth_data.password == password.encode(), handled=False)


class Store:
    async def handle_DATA(self, server, session, envelope):
        name = os.path.join(folder, "%d.eml" % len(os.listdir(folder)))
        with open(name, "wb") as f:
            f.write(envelope.content)
        print("MAIL FROM:%s RCPT TO:%s -> %s" % (envelope.mail_from, ",".join(envelope.rcpt_tos), name))
        print(envelope.content.decode("utf-8", "replace"), flush=True)
        return "250 OK"


os.makedirs(folder, exist_ok=True)
Controller(Store(), hostname="127.0.0.1", port=587, tls_context=context, require_starttls=True,
           authenticator=authenticate, auth_require_tls=True).start()
print("listening on 127.0.0.1:587", flush=True)
threading.Event().wait()
