# FTP stand-in for GalvoRo's upload: Debian's pyftpdlib on 127.0.0.1, one user who may write to
# <folder>. Usage: /usr/bin/python3 ftpd.py <port> <folder> <user> <password>
import logging, sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

logging.basicConfig(level=logging.WARNING)   # no log line per command
auth = DummyAuthorizer()
auth.add_user(sys.argv[3], sys.argv[4], sys.argv[2], perm="elradfmw")
FTPHandler.authorizer = auth
server = FTPServer(("127.0.0.1", int(sys.argv[1])), FTPHandler)
print("ready", flush=True)
server.serve_forever()
