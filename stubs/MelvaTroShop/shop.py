#!/usr/bin/env python3
"""Stand-in for the MelvaTro song shop's web API (the server behind MelvaTro's API class).

Answers the five calls the library makes, from the files in data/:
  GET /songshop/xml/karaokenet_songs.zip             zip of data/songs/*.xml
  GET /songshop/cat/api_account_setup.php?action=get_states_and_countries   data/states_and_countries.txt
  GET /songshop/cat/api_account_setup.php/?action=create_user                adds a user (kept in memory)
  GET /songshop/cat/api_account_setup.php?action=validate_login              checks username + md5
  GET /songshop/cat/api_make_order.php                                       billing: declined unless the user is paid
A user counts as paid only if a file named after them exists in the --paid directory (written by a test, never by the API).

Usage: python3 stubs/MelvaTroShop/shop.py [PORT] [--paid DIR]     (listens on 127.0.0.1, default port 18751)
Point the library at it: MELVATRO_BASE_URL=http://127.0.0.1:PORT/songshop/
"""
import argparse, glob, io, json, os, uuid, zipfile
import xml.etree.ElementTree as ET
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qs

DATA = os.path.join(os.path.dirname(os.path.abspath(__file__)), 'data')
users = {}      # username -> md5
sessions = {}   # session_id -> username
paid_dir = None


def load_users():
    with open(os.path.join(DATA, 'users.txt')) as f:
        for line in f:
            if line.strip() and not line.startswith('#'):
                name, md5 = line.split()
                users[name] = md5.lower()


def songs_zip():
    buf = io.BytesIO()
    with zipfile.ZipFile(buf, 'w', zipfile.ZIP_DEFLATED) as z:
        for path in sorted(glob.glob(os.path.join(DATA, 'songs', '*.xml'))):
            z.write(path, os.path.basename(path))
    return buf.getvalue()


def track_ids():
    return {s.get('id') for path in glob.glob(os.path.join(DATA, 'songs', '*.xml'))
            for s in ET.parse(path).getroot().iter('song')}


def create_user(q):
    name, md5 = q.get('username', ''), q.get('md5', '')
    if not name or not md5 or not q.get('cs_customer_billto_email'):
        return {'result': 'failed', 'error': 'username, email and md5 are required'}
    if name in users:
        return {'result': 'failed', 'error': 'username already exists'}
    users[name] = md5.lower()
    return {'result': 'success', 'details': 'user %s created' % name}


def validate_login(q):
    name = q.get('username', '')
    if name not in users or users[name] != q.get('md5', '').lower():
        return {'result': 'failed', 'error': 'invalid username or password'}
    sid = uuid.uuid4().hex
    sessions[sid] = name
    return {'result': 'success', 'details': 'welcome %s' % name, 'session_id': sid}


def make_order(q, host):
    name = sessions.get(q.get('session_id', ''))
    if name is None:
        return {'result': 'failed', 'error': 'not logged in'}
    tracks = [t for t in q.get('tracks', '').split(',') if t]
    unknown = [t for t in tracks if t not in track_ids()]
    if not tracks or unknown:
        return {'result': 'failed', 'error': 'unknown tracks: %s' % ','.join(unknown)}
    if not (paid_dir and os.path.isfile(os.path.join(paid_dir, name))):
        return {'result': 'declined', 'error': 'payment declined: account unpaid', 'download_links': []}
    fmt = q.get('media_format', '') or 'mp3'
    return {'result': 'success', 'details': '%d track(s) ordered' % len(tracks),
            'download_links': ['http://%s/songshop/download/%s.%s' % (host, t, fmt) for t in tracks]}


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        u = urlsplit(self.path)
        q = {k: v[0] for k, v in parse_qs(u.query).items()}
        path = u.path.rstrip('/')
        action = q.get('action')
        if path == '/songshop/xml/karaokenet_songs.zip':
            return self.reply(songs_zip(), 'application/zip')
        if path == '/songshop/cat/api_account_setup.php' and action == 'get_states_and_countries':
            with open(os.path.join(DATA, 'states_and_countries.txt'), 'rb') as f:
                return self.reply(f.read(), 'text/plain; charset=utf-8')
        if path == '/songshop/cat/api_account_setup.php' and action == 'create_user':
            return self.json(create_user(q))
        if path == '/songshop/cat/api_account_setup.php' and action == 'validate_login':
            return self.json(validate_login(q))
        if path == '/songshop/cat/api_make_order.php':
            return self.json(make_order(q, self.headers.get('Host', '127.0.0.1')))
        self.send_error(404)

    def json(self, obj):
        self.reply(json.dumps(obj).encode(), 'application/json')

    def reply(self, body, ctype):
        self.send_response(200)
        self.send_header('Content-Type', ctype)
        self.send_header('Content-Length', str(len(body)))
        self.end_headers()
        self.wfile.write(body)


if __name__ == '__main__':
    ap = argparse.ArgumentParser()
    ap.add_argument('port', nargs='?', type=int, default=int(os.environ.get('MELVATRO_SHOP_PORT', 18751)))
    ap.add_argument('--paid')
    args = ap.parse_args()
    paid_dir = args.paid
    load_users()
    server = ThreadingHTTPServer(('127.0.0.1', args.port), Handler)
    print('MelvaTro shop stand-in on http://127.0.0.1:%d/songshop/' % server.server_address[1], flush=True)
    server.serve_forever()
