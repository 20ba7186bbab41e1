#!/usr/bin/env python3
"""Stand-in for stnlc, the SSH client that BradeMex starts as bin/stnlc.exe in modes 3 and 4.

It prints its progress for the user@host:port and -pw=PASSWORD it is given. When accounts.txt
beside it lists the user with that password as active, as the SSH server would check them, it says
it has authenticated, reads its standard input, as the client reads its commands, and stays up
until ended; else it says that authentication failed, and exits.
"""
import datetime, os, signal, sys

target = sys.argv[1] if len(sys.argv) > 1 else ''
password = next((a[len('-pw='):] for a in sys.argv[1:] if a.startswith('-pw=')), '')
user, _, host = target.rpartition('@')
print('Connecting to %s' % host, flush=True)
print('Authenticating as %s' % user, flush=True)
accounts = [line.split() for line in open(os.path.join(os.path.dirname(os.path.abspath(__file__)), 'accounts.txt'))]
if not any(a[:2] == [user, password] and a[2] >= str(datetime.date.today()) for a in accounts):
    print('Authentication failed.', flush=True)
    sys.exit(1)
print('Authenticated. Proxy forwarding: %s' % ' '.join(a for a in sys.argv[2:] if not a.startswith('-pw=')), flush=True)
for command in sys.stdin:
    print('Command: %s' % command.strip(), flush=True)
while True:
    signal.pause()
