#!/usr/bin/env python3
"""Stand-in for nmdvpn, the OpenVPN client that BradeMex starts as bin\\nmdvpn and bin\\nmdvpn.exe.

It writes to its --log file, in CRLF lines as on Windows, the lines a connection logs, ending in
"Initialization Sequence Completed" when the --auth-user-pass file holds a user and password that
accounts.txt beside it lists as active, as the VPN server would check them, and in an auth-failure
exit when it does not. Then it stays up, as a tunnel does, until ended.
Mono's argument splitting may drop the single backslashes of Windows paths: data\\log.txt can
arrive as datalog.txt, and is read as data/log.txt.
"""
import datetime, os, signal, sys, time

args = sys.argv[1:]


def option(name, default=''):
    return args[args.index(name) + 1] if name in args else default


def windows_path(path):
    path = path.replace('\\', '/')
    for folder in ('data', 'lib'):
        if path.startswith(folder) and not path.startswith(folder + '/') and os.path.isdir(folder):
            return os.path.join(folder, path[len(folder):])
    return path


def log(line):
    with open(windows_path(option('--log', 'datalog.txt')), 'ab') as out:
        out.write(line.encode() + b'\r\n')
    time.sleep(0.7)


remote = '%s:%s' % (option('--remote'), option('--port'))
try:
    with open(windows_path(option('--auth-user-pass'))) as account:
        user_and_password = [line.strip() for line in account.read().splitlines()]
except OSError:
    user_and_password = []
log('OpenVPN stand-in started with ' + ' '.join(args))
log('Attempting to establish TCP connection with [AF_INET]%s [nonblock]' % remote)
log('TCP connection established with [AF_INET]%s' % remote)
log('WARNING: this configuration may cache passwords in memory -- use the auth-nocache option to prevent this')
accounts = [line.split() for line in open(os.path.join(os.path.dirname(os.path.abspath(__file__)), 'accounts.txt'))]
if not any(a[:2] == user_and_password[:2] and a[2] >= str(datetime.date.today()) for a in accounts):
    log('AUTH: Received control message: AUTH_FAILED')
    log('SIGTERM[soft,auth-failure] received, process exiting')
    sys.exit(1)
log('VERIFY OK: depth=0, CN=%s' % option('--remote'))
log('Initialization Sequence Completed')
while True:
    signal.pause()
