#!/usr/bin/env python3
"""Stand-in for the helpers that BradeMex starts: lib\\x-injector.exe, lib\\c-payload.exe,
lib\\mestart.dll and Proxifier\\Proxifier.exe, by the name it is copied under.

It checks that the files the program wrote for it are there beside it, and runs until ended.
"""
import os, signal, sys

here = os.path.dirname(os.path.abspath(__file__))
name = os.path.basename(__file__).split('.')[0]
needs = {'x-injector': ['xFranz.dat', 'payload.dat'], 'c-payload': ['custom-proxy.dat', 'payload.dat'],
         'mestart': ['xFranz.dat'], 'Proxifier': []}[name]
missing = [f for f in needs if not os.path.isfile(os.path.join(here, f))]
if missing:
    sys.exit('%s: missing %s' % (name, ', '.join(missing)))
print('%s: running with %s' % (name, ', '.join(needs) or 'no files'), flush=True)
while True:
    signal.pause()
