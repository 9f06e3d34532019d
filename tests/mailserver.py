# Local mail server for the tests (Debian's aiosmtpd): PORT MAILDIR USER PASSWORD. It stores each
# message in MAILDIR and takes mail only after a login with USER and PASSWORD; it stops when its
# standard input closes.
import logging
import sys
import warnings
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

logging.disable(logging.CRITICAL)
warnings.simplefilter("ignore")
port, maildir, user, password = int(sys.argv[1]), sys.argv[2], sys.argv[3], sys.argv[4]


def authenticate(server, session, envelope, mechanism, auth_data):
    return AuthResult(success=(auth_data.login, auth_data.password) == (user.encode(), password.encode()))


controller = Controller(Mailbox(maildir), hostname="127.0.0.1", port=port, authenticator=authenticate,
                        auth_required=True, auth_require_tls=False)
controller.start()
print("ready", flush=True)
sys.stdin.read()
controller.stop()
