#!/usr/bin/python3
# Stand-in for the zennora SMS server (http://<server>:8080/server/...), used because
# the real server cannot be had. Python 3 standard library only; listens on 127.0.0.1:8080.
# Accounts exist only after a call to /seed?login=&password=&balance= ; /state?login= gives
# the balance and the kept messages as JSON. Replies use the k=v&k=v&k=v&k=v&k=v form zennora parses.
import json
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qs

accounts = {}
TYPES = ("TEXT", "CTEXT", "UCS", "CUCS", "FLASH")


class Handler(BaseHTTPRequestHandler):
    def reply(self, code, body, ctype="text/plain"):
        data = body.encode("utf-8")
        self.send_response(code)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def do_GET(self):
        self.handle_request(None)

    def do_POST(self):
        self.handle_request(self.rfile.read(int(self.headers.get("Content-Length") or 0)).decode())

    def handle_request(self, body):
        url = urlsplit(self.path)
        q = {k: v[0] for k, v in parse_qs(url.query, keep_blank_values=True).items()}
        user = q.get("login", "")
        acc = accounts.get(user)
        if url.path == "/seed":
            accounts[user] = {"password": q.get("password", ""), "balance": int(q.get("balance", "0")), "messages": []}
            return self.reply(200, "OK")
        if url.path == "/state":
            return self.reply(200, json.dumps(acc), "application/json") if acc else self.reply(404, "no such account")
        if not url.path.startswith("/server/"):
            return self.reply(404, "not found")
        if body is None or parse_qs(body).get("where") != ["46038"]:
            return self.reply(400, "POST where=46038 expected")
        ok = acc is not None and acc["password"] == q.get("password")
        acc = acc if ok else None
        if url.path == "/server/login/":
            return self.answer(ok, acc, user, "Login successful" if ok else "Invalid login or password")
        if url.path not in ("/server/sendsms/", "/server/sendsmsxp/"):
            return self.reply(404, "not found")
        kind = q.get("message_type", "")
        if (url.path == "/server/sendsms/") != (kind in TYPES):
            return self.answer(False, acc, user, "Wrong message type for this address")
        receivers = [r for r in q.get("receiver", "").split(",") if r.strip()]
        if not ok or not receivers or acc["balance"] < len(receivers):
            return self.answer(False, acc, user, "Not sent")
        acc["balance"] -= len(receivers)
        acc["messages"].append({k: q.get(k) for k in ("clientid", "receiver", "message", "message_type", "sender", "tmstamp")})
        self.answer(True, acc, user, "Message sent")

    def answer(self, ok, acc, user, text):
        self.reply(200, "status=%s&balance=%d&message=%s&sent=%d&login=%s" % (
            "Success" if ok else "Failed", acc["balance"] if acc else 0, text,
            len(acc["messages"]) if acc else 0, user))


if __name__ == "__main__":
    ThreadingHTTPServer(("127.0.0.1", 8080), Handler).serve_forever()
