# SMTP stand-in for SendMail: Debian's aiosmtpd on 127.0.0.1, accepts any login (no TLS needed)
# and stores each message received as a file in a Maildir (<folder>/new/), with the
# X-MailFrom and X-RcptTo headers aiosmtpd adds. Usage: /usr/bin/python3 smtpd.py <port> <folder>
import sys, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

Controller(Mailbox(sys.argv[2]), hostname="127.0.0.1", port=int(sys.argv[1]),
           authenticator=lambda *a: AuthResult(success=True), auth_require_tls=False).start()
print("ready", flush=True)
while True:
    time.sleep(3600)
