#!/usr/bin/env python3
"""Stand-in for the maker's web addresses, which can't be had here.

A small HTTP server on 127.0.0.1 that Caditor reaches through the http_proxy setting. It answers:
  POST http://www.cadhost.example/cad/inst.php      install registration (Caditor.exe f)
  GET  http://www.usage-stats.example/cad/use.php   usage report at start (a=major, b=minor)
  POST http://www.feedback-host.example/contact     feedback form
  GET  http://www.cadhost.example/cad/version.txt   newest version, as the key Caditor compares
What is posted and reported is kept, one JSON object a line, in the --store file.

  python3 stubs/webstand.py --port 8080 --newest 1.1.0 --store received.jsonl
  http_proxy=http://127.0.0.1:8080 MONO_IOMAP=all mono Caditor.exe
"""
import argparse
import json
import time
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qsl, urlsplit

args = None


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def answer(self, status, text):
        body = text.encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def keep(self, kind, fields):
        with open(args.store, "a", encoding="utf-8") as f:
            f.write(json.dumps({"time": time.time(), "kind": kind, "fields": fields}) + "\n")

    def route(self):
        # A proxy request carries the whole URL; a direct one only the path.
        url = urlsplit(self.path)
        host = (url.hostname or self.headers.get("Host", "").split(":")[0]).lower()
        return host, url.path, dict(parse_qsl(url.query))

    def do_GET(self):
        host, path, query = self.route()
        if (host, path) == ("www.cadhost.example", "/cad/version.txt"):
            self.answer(200, args.newest.replace(".", ""))
        elif (host, path) == ("www.usage-stats.example", "/cad/use.php"):
            self.keep("usage", query)
            self.answer(200, "OK")
        else:
            self.answer(404, "Not found")

    def do_POST(self):
        host, path, _ = self.route()
        length = int(self.headers.get("Content-Length", 0))
        fields = dict(parse_qsl(self.rfile.read(length).decode("utf-8")))
        if (host, path) == ("www.cadhost.example", "/cad/inst.php"):
            self.keep("install", fields)
            self.answer(200, "OK")
        elif (host, path) == ("www.feedback-host.example", "/contact"):
            self.keep("feedback", fields)
            self.answer(200, "Thank you")
        else:
            self.answer(404, "Not found")


if __name__ == "__main__":
    p = argparse.ArgumentParser(description="Stand-in for Caditor's web addresses")
    p.add_argument("--port", type=int, default=8080)
    p.add_argument("--newest", default="1.0.0", help="newest version that the update check hears of")
    p.add_argument("--store", default="received.jsonl", help="file that keeps what is posted and reported")
    args = p.parse_args()
    ThreadingHTTPServer(("127.0.0.1", args.port), Handler).serve_forever()
