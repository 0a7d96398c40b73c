#!/usr/bin/env python3
"""Stand-in for the program's download server (news, latest version and date, download captions,
quote of the day from www.defiler-downloads.example and www.tqtools.example). Mono's WebClient
sends its requests to the proxy that http_proxy names; this server answers such proxy-style GETs
(absolute address in the request line) with the file ROOT/<host>/<path>, or 404 when there is none.
ROOT is this folder unless a second argument names another.
Usage: python3 dlserver.py PORT [ROOT]"""
import http.server
import os
import sys
import urllib.parse


class Handler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        url = urllib.parse.urlsplit(self.path)
        host = url.hostname or self.headers.get("Host", "").split(":")[0]
        path = os.path.normpath(os.path.join(ROOT, host, urllib.parse.unquote(url.path).lstrip("/")))
        if not host or not path.startswith(ROOT + os.sep) or not os.path.isfile(path):
            self.send_error(404)
            return
        with open(path, "rb") as f:
            data = f.read()
        self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def log_message(self, *args):
        pass


ROOT = os.path.abspath(sys.argv[2] if len(sys.argv) > 2 else os.path.dirname(os.path.abspath(__file__)))
http.server.ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
