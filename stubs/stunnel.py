#!/usr/bin/env python3
"""Stand-in for stunnel, which BradeMex starts as lib\\stunnel.exe in modes 2 and 4.

It reads its config (the argument, else stunnel.conf beside it), says which service it would
accept and connect, and stays up until ended. Mono's argument splitting may drop the backslashes of
a Windows path, so an argument that names no file falls back to stunnel.conf beside it.
"""
import os, signal, sys

paths = [a.replace('\\', '/') for a in sys.argv[1:] if not a.startswith('-')]
conf = paths[0] if paths and os.path.isfile(paths[0]) else os.path.join(os.path.dirname(os.path.abspath(__file__)), 'stunnel.conf')
settings = dict(line.split(' = ', 1) for line in open(conf).read().splitlines() if ' = ' in line)
if 'accept' not in settings or 'connect' not in settings:
    sys.exit('stunnel: %s names no accept and connect' % conf)
print('stunnel: accepting %s, connecting %s' % (settings['accept'], settings['connect']), flush=True)
while True:
    signal.pause()
