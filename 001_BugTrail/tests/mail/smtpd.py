# The SMTP server that start-smtp.sh runs (aiosmtpd, Debian package python3-aiosmtpd): on localhost,
# STARTTLS with TLS 1.0 allowed (Mono 6.8 negotiates only that), AUTH LOGIN for SMTP_USER /
# SMTP_PASSWORD, and each message received kept as a file in FOLDER/mail/new (a Maildir).
# Usage: smtpd.py FOLDER PORT CERTS   (CERTS holds cert.pem and key.pem)
import os, ssl, sys, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

folder, port, certs = sys.argv[1], int(sys.argv[2]), sys.argv[3]
tls = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
tls.minimum_version = ssl.TLSVersion.TLSv1  # deprecated in Python, still honoured
tls.set_ciphers("DEFAULT:@SECLEVEL=0")
tls.load_cert_chain(os.path.join(certs, "cert.pem"), os.path.join(certs, "key.pem"))


def login(server, session, envelope, mechanism, data):
    return AuthResult(success=data.login.decode() == os.environ["SMTP_USER"]
                      and data.password.decode() == os.environ["SMTP_PASSWORD"])


Controller(Mailbox(os.path.join(folder, "mail")), hostname="localhost", port=port, tls_context=tls, require_starttls=True,
           authenticator=login, auth_required=True).start()
with open(os.path.join(folder, "smtpd.pid"), "w") as f:
    f.write(str(os.getpid()))
while True:
    time.sleep(3600)
