#!/usr/bin/env python3
"""Stand-in for the outside services the program calls: the internet check, the registration
service (it refuses every registration and key upgrade, so no key is ever made) and the update
service (it serves the installers of a folder, named name_version_md5.msi). Listens on 127.0.0.1,
the address App.config names. Usage: services.py [port]"""
import os, re, sys
from http.server import ThreadingHTTPServer, BaseHTTPRequestHandler
from urllib.parse import urlparse, parse_qs, unquote

HERE = os.path.dirname(os.path.abspath(__file__))
UPDATES = os.environ.get("STUB_UPDATE_FOLDER", os.path.join(HERE, "updates"))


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

    def do_POST(self):
        url = urlparse(self.path)
        self.body()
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
