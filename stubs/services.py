#!/usr/bin/env python3
"""Stand-in for the outside services the program calls: the internet check, the registration
service (it refuses every registration and key upgrade, so no key is ever made) and the update service (it serves the
installers of a folder, named name_version_md5.msi) and the e-file service (/efile/...: it
keeps in memory the accounts it is sent and the filings and payer exports it receives, and
answers from them; GET /efile/store shows what it holds). Listens on 127.0.0.1, the address
App.config names. Usage: services.py [port]"""
import json, os, re, sys, threading, uuid
from http.server import ThreadingHTTPServer, BaseHTTPRequestHandler
from urllib.parse import urlparse, parse_qs, unquote

HERE = os.path.dirname(os.path.abspath(__file__))
UPDATES = os.environ.get("STUB_UPDATE_FOLDER", os.path.join(HERE, "updates"))


# The e-file stand-in's memory: accounts by e-mail, tokens, sessions (token -> e-mail), filings
# and payer exports as received.
EFILE = {"accounts": {}, "tokens": set(), "sessions": {}, "filings": [], "exports": []}
EFILE_LOCK = threading.Lock()
EFILE_API = re.compile(r"^/efile/(api|qa-api|dev-api)/(.+)$")


def version_of(name):
    parts = name.rsplit(".", 1)[0].split("_")
    try:
        return tuple(int(p) for p in parts[1].lstrip("v").split("."))
    except (IndexError, ValueError):
        return ()


class Handler(BaseHTTPRequestHandler):
    def reply(self, status, body, ctype="text/plain"):
        data = body if isinstance(body, bytes) else body.encode()
        self.send_response(status)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def body(self):
        return self.rfile.read(int(self.headers.get("Content-Length") or 0)).decode()

    def do_GET(self):
        url = urlparse(self.path)
        if url.path == "/efile/store":
            with EFILE_LOCK:
                held = {k: EFILE[k] for k in ("accounts", "filings", "exports")}
                return self.reply(200, json.dumps(held), "application/json")
        m = re.match(r"^/efile/site/([^/]+)/(.*)$", url.path)
        if m:
            page = "<html><body><h1>E-file site %s</h1><p>%s</p></body></html>" % (m.group(1), m.group(2))
            return self.reply(200, page, "text/html")
        m = EFILE_API.match(url.path)
        if m and m.group(2) == "landing":
            q = parse_qs(url.query)
            with EFILE_LOCK:
                ok = q.get("session", [""])[0] in EFILE["sessions"]
            if not ok:
                return self.reply(401, "Error: session expired")
            site = re.sub(r"^https?://", "", q.get("site", [""])[0]).split("/")[0] or "site"
            host = self.headers.get("Host", "127.0.0.1")
            return self.reply(200, "http://%s/efile/site/%s/%s?session=%s" % (host, site, q.get("path", [""])[0], q["session"][0]))
        if url.path == "/ping":
            return self.reply(200, "pong")
        if url.path == "/update/latest":
            product = parse_qs(url.query).get("productId", [""])[0]
            folder = os.path.join(UPDATES, product)
            names = [n for n in os.listdir(folder) if n.endswith(".msi")] if os.path.isdir(folder) else []
            return self.reply(200, max(names, key=version_of) if names else "")
        m = re.match(r"^/update/files/(.+)$", url.path)
        if m:
            name = os.path.basename(unquote(m.group(1)))
            for root, _, files in os.walk(UPDATES):
                if name in files:
                    with open(os.path.join(root, name), "rb") as f:
                        return self.reply(200, f.read(), "application/octet-stream")
            return self.reply(404, "not found")
        return self.reply(404, "not found")

    def efile(self, call, text):
        form = {k: v[0] for k, v in parse_qs(text).items()}
        auth = self.headers.get("Authorization", "").replace("Bearer ", "")
        session = self.headers.get("X-Session", "")
        with EFILE_LOCK:
            accounts = EFILE["accounts"]
            if call == "account/verify":
                if not form.get("productKey", "").strip():
                    return self.reply(200, "InactivePartnerProductKey")
                account = accounts.get(form.get("email", "").lower())
                if account is None:
                    return self.reply(200, "InValidUser")
                return self.reply(200, "ValidUser" if account.get("password") else "ValidUserNoPass")
            if call == "account/create":
                data = json.loads(text)
                email = data.get("email", "").lower()
                if not data.get("productKey", "").strip():
                    return self.reply(200, "InactivePartnerProductKey")
                if email in accounts:
                    return self.reply(200, "Error: an account with this e-mail exists.")
                accounts[email] = data
                return self.reply(200, "Created")
            if call == "token":
                data = json.loads(text)
                if not data.get("ClientId") or not data.get("Secret"):
                    return self.reply(401, "Error: unknown client")
                token = uuid.uuid4().hex
                EFILE["tokens"].add(token)
                return self.reply(200, json.dumps({"access_token": token}), "application/json")
            if auth not in EFILE["tokens"]:
                return self.reply(401, "Error: Unauthorized")
            if call == "account/login":
                account = accounts.get(form.get("email", "").lower())
                if account is None or not account.get("password") or account.get("password") != form.get("password"):
                    return self.reply(200, "Error: The e-mail or password is incorrect.")
                if not form.get("productKey", "").strip():
                    return self.reply(200, "Error: Your product key is inactive.")
                token = uuid.uuid4().hex
                EFILE["sessions"][token] = account["email"].lower()
                return self.reply(200, json.dumps({"message": "Success", "session": token}), "application/json")
            if call == "token/refresh":
                email = EFILE["sessions"].pop(json.loads(text).get("SessionToken", ""), None)
                if email is None:
                    return self.reply(401, "Error: session expired")
                token = uuid.uuid4().hex
                EFILE["sessions"][token] = email
                return self.reply(200, json.dumps({"session": token}), "application/json")
            email = EFILE["sessions"].get(session)
            if email is None:
                return self.reply(401, "Error: session expired")
            if call in ("filings", "payers/export"):
                data = json.loads(text)
                data["account"] = email
                EFILE["filings" if call == "filings" else "exports"].append(data)
                count = len(data.get("forms", data.get("recipients", [])))
                return self.reply(200, json.dumps({"accepted": count}), "application/json")
        return self.reply(404, "not found")

    def do_POST(self):
        url = urlparse(self.path)
        text = self.body()
        m = EFILE_API.match(url.path)
        if m:
            return self.efile(m.group(2), text)
        if url.path == "/registration/register":
            return self.reply(403, "Refused: this service registers no copy and makes no key.")
        if url.path == "/registration/upgrade":
            return self.reply(403, "Refused: this service upgrades no copy and makes no key.")
        return self.reply(404, "not found")

    def log_message(self, *args):
        pass


if __name__ == "__main__":
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 5081
    ThreadingHTTPServer(("127.0.0.1", port), Handler).serve_forever()
