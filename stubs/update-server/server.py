#!/usr/bin/env python3
"""Stand-in for the maker's update server, which can't be had.

Listens on 127.0.0.1 (port from the second argument, default 8462) and serves GET /Version.txt
holding the latest version given as the first argument (default 9.9.0.0, newer than any build;
give e.g. 0.0 to see "already the latest"). Other paths give 404.
VelviZo reaches it through the setting VerUp/Server (default http://127.0.0.1:8462/).
Usage: python3 stubs/update-server/server.py [version] [port]
"""
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer

VERSION = (sys.argv[1] if len(sys.argv) > 1 else "9.9.0.0").encode("ascii") + b"\n"


class Serve(BaseHTTPRequestHandler):
    def do_GET(self):
        if self.path != "/Version.txt":
            self.send_error(404)
            return
        self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(VERSION)))
        self.end_headers()
        self.wfile.write(VERSION)


HTTPServer(("127.0.0.1", int(sys.argv[2]) if len(sys.argv) > 2 else 8462), Serve).serve_forever()
