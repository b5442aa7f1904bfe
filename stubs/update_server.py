#!/usr/bin/env python3
"""Stand-in for Battery Life's update server. Mono's WebRequest asks it as an HTTP proxy (http_proxy) for
http://batterylife.example/upd.txt; it answers with the version file that the run names, read at each request.
Usage: update_server.py PORT VERSION_FILE (listens on 127.0.0.1)."""
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer


class Handler(BaseHTTPRequestHandler):
    def log_message(self, *args):
        pass

    def do_GET(self):
        try:
            if self.path != "http://batterylife.example/upd.txt":
                raise OSError(self.path)
            with open(sys.argv[2], "rb") as f:
                body = f.read()
        except OSError:
            return self.send_error(404)
        self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


HTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
