#!/usr/bin/env python3
"""Stand-in for the maker's licence server (product registration and removal), which can't be had.

Listens on 127.0.0.1 (port from the first argument, default 8461) and answers every request
(POST /Regist, POST /Remove, anything else) with a refusal text, so registration never succeeds.
VelviZo reaches it through the setting License/Server (default http://127.0.0.1:8461/).
Usage: python3 stubs/licence-server/server.py [port]
"""
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer

REFUSAL = "この認証サーバーは登録を受け付けていません。体験版のままお使いください。".encode("utf-8")


class Refuse(BaseHTTPRequestHandler):
    def answer(self):
        self.rfile.read(int(self.headers.get("Content-Length") or 0))
        self.send_response(200)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(REFUSAL)))
        self.end_headers()
        self.wfile.write(REFUSAL)

    do_GET = do_POST = answer


HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 8461), Refuse).serve_forever()
