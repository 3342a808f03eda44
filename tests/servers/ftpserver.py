"""FTP server for the utility library's tests: Debian's pyftpdlib on 127.0.0.1, plain, or FTPS that
requires a client certificate signed by the test CA when a certificate folder is given.
Usage: ftpserver.py PORT ROOT USER PASSWORD FIRST_PASSIVE_PORT [CERT_FOLDER]

Two replies are set for the library's checks, which were written against .NET's FtpWebRequest:
Mono's FtpWebRequest puts the server's reply text into its error messages, where .NET always says
"file not found" for a 550, so a missing file is answered "File not found"; and a LIST of a missing
path gives an empty listing, as servers that hand LIST to ls do, since the library's listing only
passes over .NET's exact 550 message.
"""
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import BufferedIteratorProducer, FTPHandler, TLS_FTPHandler
from pyftpdlib.servers import FTPServer

port, root, user, password, passive = sys.argv[1:6]
secure = len(sys.argv) > 6


class Handler(TLS_FTPHandler if secure else FTPHandler):
    use_gmt_times = False

    def respond(self, resp, *args, **kwargs):
        super().respond(resp.replace("No such file or directory", "File not found"), *args, **kwargs)

    def ftp_LIST(self, path):
        if self.fs.lexists(path):
            return super().ftp_LIST(path)
        self.push_dtp_data(BufferedIteratorProducer(iter(())), isproducer=True, cmd="LIST")


Handler.authorizer = DummyAuthorizer()
Handler.authorizer.add_user(user, password, root, perm="elradfmw")
Handler.passive_ports = range(int(passive), int(passive) + 20)
if secure:
    from OpenSSL import SSL
    certs = sys.argv[6]
    Handler.ssl_context = SSL.Context(SSL.TLS_METHOD)
    Handler.ssl_context.use_certificate_chain_file(certs + "/server.pem")
    Handler.ssl_context.use_privatekey_file(certs + "/server.key")
    Handler.ssl_context.load_verify_locations(certs + "/ca.pem")
    Handler.ssl_context.set_verify(SSL.VERIFY_PEER | SSL.VERIFY_FAIL_IF_NO_PEER_CERT, lambda conn, cert, errno, depth, ok: ok)
    Handler.tls_control_required = Handler.tls_data_required = True
FTPServer(("127.0.0.1", int(port)), Handler).serve_forever()
