# Stand-in for the FTP servers the program reaches by name (/etc/hosts points them here): the NF-e review
# server ftp.nfe-review.example (NFe/<ChaveCli>/ upload and download, Cupom) and the web host
# ftp.entregas-web.example (wwwroot/Entregas<ChaveCli>.html, ConsultaPed). Debian's pyftpdlib, one folder
# for both, the user and password the code uses. A client's folder is made on its first upload.
# Usage: python3 ftp.py <folder>
import os, sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

class Handler(FTPHandler):
    def ftp_STOR(self, file, mode='w'):
        os.makedirs(os.path.dirname(file), exist_ok=True)
        return FTPHandler.ftp_STOR(self, file, mode)

Handler.authorizer = DummyAuthorizer()
Handler.authorizer.add_user('FTP_USER', 'FTP_PASSWORD', sys.argv[1], perm='elradfmw')
FTPServer(('127.0.0.1', 21), Handler).serve_forever()
