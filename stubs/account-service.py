#!/usr/bin/env python3
"""Stand-in for the provider's account service and update server, which can't be had here.

POST /account with the form fields user and pass answers, as plain text, from accounts.txt beside
this file: whether the account is active until its date, expired, unknown, or the password is wrong.
GET /version serves version.json beside this file, the online version that the update check reads.
Usage: account-service.py [port]   (default 8711, on 127.0.0.1)
"""
import datetime, os, sys, urllib.parse
from http.server import BaseHTTPRequestHandler, HTTPServer

HERE = os.path.dirname(os.path.abspath(__file__))


def answer(user, password):
    with open(os.path.join(HERE, 'accounts.txt')) as accounts:
        for line in accounts:
            fields = line.split()
            if len(fields) != 3 or fields[0] != user:
                continue
            if fields[1] != password:
                return 'Wrong password'
            if datetime.date.fromisoformat(fields[2]) < datetime.date.today():
                return 'Account expired on ' + fields[2]
            return 'Account active until ' + fields[2]
    return 'Unknown account'


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        if self.path != '/version':
            return self.send_error(404)
        with open(os.path.join(HERE, 'version.json')) as version:
            self.reply(version.read())

    def do_POST(self):
        if self.path != '/account':
            return self.send_error(404)
        body = self.rfile.read(int(self.headers.get('Content-Length', 0))).decode()
        form = urllib.parse.parse_qs(body, keep_blank_values=True)
        self.reply(answer(form.get('user', [''])[0], form.get('pass', [''])[0]))

    def reply(self, text):
        data = text.encode()
        self.send_response(200)
        self.send_header('Content-Type', 'text/plain; charset=utf-8')
        self.send_header('Content-Length', str(len(data)))
        self.end_headers()
        self.wfile.write(data)


HTTPServer(('127.0.0.1', int(sys.argv[1]) if len(sys.argv) > 1 else 8711), Handler).serve_forever()
