# Stand-in for Gmail's SMTP server (smtp.gmail.com:587), which can't be reached from here.
# Listens on 127.0.0.1:587, offers STARTTLS with a certificate for smtp.gmail.com made at start,
# takes AUTH LOGIN/PLAIN only after TLS and MAIL only after AUTH, and writes each message it
# accepts, whole, as MAIL_DIR/NNNN.eml. Usage: smtp-gmail.py DIR MAIL_DIR (DIR gets the certificate
# and, once it listens, a file named ready); with-smtp-stub runs it.
import os, ssl, subprocess, sys, threading
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult, LoginPassword

folder, mail_dir = sys.argv[1], sys.argv[2]
os.makedirs(mail_dir, exist_ok=True)
cert, key = os.path.join(folder, "cert.pem"), os.path.join(folder, "key.pem")
subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "2",
                "-subj", "/CN=smtp.gmail.com", "-addext", "subjectAltName=DNS:smtp.gmail.com",
                "-keyout", key, "-out", cert], check=True, capture_output=True)
context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.set_ciphers("DEFAULT:@SECLEVEL=0")  # Mono's TLS client offers only old signature algorithms
context.load_cert_chain(cert, key)


def authenticator(server, session, envelope, mechanism, auth_data):
    ok = isinstance(auth_data, LoginPassword) and bool(auth_data.login) and bool(auth_data.password)
    return AuthResult(success=ok)


class Handler:
    async def handle_DATA(self, server, session, envelope):
        name = os.path.join(mail_dir, "%04d.eml" % (len(os.listdir(mail_dir)) + 1))
        with open(name + ".part", "wb") as f:
            f.write(envelope.original_content)
        os.rename(name + ".part", name)
        return "250 OK"


controller = Controller(Handler(), hostname="127.0.0.1", port=587, server_hostname="smtp.gmail.com",
                        tls_context=context, require_starttls=True, auth_required=True,
                        authenticator=authenticator)
controller.start()
open(os.path.join(folder, "ready"), "w").close()
threading.Event().wait()
