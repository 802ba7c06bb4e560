#!/usr/bin/env python3
"""Stand-in for the vendor's update server (not to be had here): serves the newest version number
of SmartDAQ as plain text at http://127.0.0.1:8765/SmartDAQ/version.txt, where SmartDAQ's
UpdateAddress setting (App.config) points.
  server.py [--version 1.6.0.0] [--port 8765]
"""
import argparse
import http.server

ap = argparse.ArgumentParser(description=__doc__, formatter_class=argparse.RawDescriptionHelpFormatter)
ap.add_argument("--version", default="1.5.0.0", help="the version number served")
ap.add_argument("--port", type=int, default=8765)
opts = ap.parse_args()


class Handler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        if self.path != "/SmartDAQ/version.txt":
            self.send_error(404)
            return
        body = opts.version.encode("ascii")
        self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


http.server.HTTPServer(("127.0.0.1", opts.port), Handler).serve_forever()
