# Stand-in for the mail provider's server that both parts send their orders through: an SMTP server
# (Debian's aiosmtpd) on 127.0.0.1:587 that requires STARTTLS before the login and the message, takes
# the account's login (the provider's sign-in is not rebuilt) and keeps every message it is handed
# in the Maildir MAILDIR.
# Usage: smtp.py MAILDIR CERTFILE KEYFILE
import ssl
import sys
import time

from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

context = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
context.load_cert_chain(sys.argv[2], sys.argv[3])
# Mono's TLS client offers only signature algorithms that OpenSSL's default security level refuses.
context.set_ciphers("DEFAULT:@SECLEVEL=0")
server = Controller(Mailbox(sys.argv[1]), hostname="127.0.0.1", port=587, tls_context=context,
                    require_starttls=True, authenticator=lambda *login: AuthResult(success=True))
server.start()
while True:
    time.sleep(3600)
