#!/usr/bin/python3
"""Stand-in for the vendor's servers (licence, update, SMS gateway, settings portal + FTP),
used because the real hosts cannot be reached here. An HTTP proxy target: run with
http_proxy=http://127.0.0.1:18080 and it serves by the host in the request's absolute URL.
State lives in memory and is seeded only by tests:
  GET http://stub.example/seed?usercode=U&credits=5&senders=A,B&cpid=C&ftp=user:pwd
  GET http://stub.example/seed?product=P&version=V
  GET http://stub.example/state?usercode=U  -> JSON: credits, senders, cpid, messages, files
Licence checks always refuse; coupon recharge always answers unpaid.
Usage: /usr/bin/python3 server.py [http_port=18080]  (FTP on 127.0.0.1:2121, temp dir root)"""
import json, os, re, shutil, sys, tempfile, threading
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qs, unquote_plus
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

FTP = ('127.0.0.1', 2121)
root = tempfile.mkdtemp(prefix='vendor-ftp-')
auth = DummyAuthorizer()
accounts, versions, lock = {}, {}, threading.Lock()


def gateway(raw):
    # message=<part>,<part>,...  Parts are split before decoding, so an encoded comma in a
    # value stays in it; key and value are split at the first '=' or '.'.
    msg = raw.split('message=', 1)[1].split('&')[0] if 'message=' in raw else ''
    p = {}
    for part in msg.split(','):
        m = re.match(r'([^=.]*)[=.](.*)', part)
        if m:
            p[unquote_plus(m.group(1))] = unquote_plus(m.group(2))
    cmd, a = p.get('ALBEZO RT'), accounts.get(p.get('UserCode', p.get('licusercode')))
    if p.get('ALBEZO BLISS ReqType') == 'ALicense':
        return 'Coupon %s is not paid.<br>No credits were added.' % p.get('liccupncode', '')
    if cmd == 'SmsCredits':
        return str(a['credits']) if a else '0'
    if cmd == 'SenderId':
        return ','.join(['True'] + a['senders']) if a and a['senders'] else 'False'
    if cmd == 'CPID':
        return a['cpid'] if a else ''
    if cmd == 'SendMessengerSMS':
        if not a:
            return '00-False Unknown user code'
        if p.get('SenderId') not in a['senders']:
            return '00-False Sender not approved'
        if a['credits'] < 1:
            return '00-False No credits'
        a['credits'] -= 1
        a['messages'].append({k: p.get(k) for k in ('SenderId', 'MobileNo', 'MessageText', 'Date', 'Time')})
        return '01-True'
    return 'False'


def seed(q):
    if 'product' in q:
        versions[q['product']] = q.get('version', '')
    if 'usercode' in q:
        a = accounts[q['usercode']] = {'credits': int(q.get('credits', 0)), 'cpid': q.get('cpid', ''),
                                       'senders': [s for s in q.get('senders', '').split(',') if s],
                                       'messages': [], 'ftp': None}
        if q.get('ftp'):
            user, pwd = q['ftp'].split(':', 1)
            home = os.path.join(root, user)
            shutil.rmtree(home, ignore_errors=True)
            os.makedirs(home)
            if auth.has_user(user):
                auth.remove_user(user)
            auth.add_user(user, pwd, home, perm='elradfmw')
            a['ftp'] = (user, pwd, home)
    return 'OK'


def state(q):
    a = accounts.get(q.get('usercode'))
    if not a:
        return '{}'
    s = {k: a[k] for k in ('credits', 'senders', 'cpid', 'messages')}
    s['files'] = sorted(os.listdir(a['ftp'][2])) if a['ftp'] else []
    return json.dumps(s)


def answer(host, path, raw):
    q = {k: v[0] for k, v in parse_qs(raw, keep_blank_values=True).items()}
    if host == 'www.license-server.example':
        return 200, 'False'
    if host == 'www.update-server.example' and path == '/mis/LatestVersion.aspx':
        v = versions.get(q.get('Product'))
        return (200, v) if v else (404, 'Unknown product')
    if host == 'sms-gateway.example' and path == '/index.php':
        return 200, gateway(raw)
    if host == 'www.vendorportal.example' and path == '/mis/SettingFileOnline.aspx':
        a = accounts.get(q.get('UserCode'))
        return 200, ('True~%s:%d~%s~%s' % (FTP + a['ftp'][:2]) if a and a['ftp'] else 'False')
    if host == 'stub.example' and path in ('/seed', '/state'):
        return 200, (seed if path == '/seed' else state)(q)
    return 404, 'Not found'


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        u = urlsplit(self.path)
        host = (u.hostname or self.headers.get('Host', '').split(':')[0]).lower()
        with lock:
            code, body = answer(host, u.path, u.query)
        data = body.encode('utf-8')
        self.send_response(code)
        self.send_header('Content-Type', 'text/plain; charset=utf-8')
        self.send_header('Content-Length', str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    do_POST = do_GET

    def log_message(self, *args):
        pass


if __name__ == '__main__':
    FTPHandler.authorizer = auth
    threading.Thread(target=FTPServer(FTP, FTPHandler).serve_forever, daemon=True).start()
    ThreadingHTTPServer(('127.0.0.1', int(sys.argv[1]) if len(sys.argv) > 1 else 18080), Handler).serve_forever()
