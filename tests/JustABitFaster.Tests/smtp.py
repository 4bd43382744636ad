# Local SMTP server for the tests (python3-aiosmtpd): login "user"/"secret" on localhost:PORT, no TLS.
# Prints "ready", then one line per message received: its subject. Ends when its input closes.
import sys, email, logging
logging.disable(logging.CRITICAL)
from aiosmtpd.controller import Controller
from aiosmtpd.smtp import AuthResult

class Handler:
    async def handle_DATA(self, server, session, envelope):
        print(email.message_from_bytes(envelope.content)["Subject"], flush=True)
        return "250 OK"

def check(server, session, envelope, mechanism, data):
    return AuthResult(success=(data.login, data.password) == (b"user", b"secret"), handled=False)

controller = Controller(Handler(), hostname="localhost", port=int(sys.argv[1]),
                        authenticator=check, auth_require_tls=False)
controller.start()
print("ready", flush=True)
sys.stdin.read()
controller.stop()
