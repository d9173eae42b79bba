#!/usr/bin/env python3
"""Stand-in for the software vendor's web site, which publishes the latest version number.

Serves the files of this folder by URL path on 127.0.0.1, for plain and proxy-form requests
(GET http://www.softwarevendor.example/Software/... HTTP/1.1), so the program keeps the URL it
names and reaches this server through http_proxy. Usage: server.py [port] (default 8642).
"""
import http.server, os, sys, urllib.parse


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        # A proxy-form request names the whole URL; only its path picks the file.
        return super().translate_path(urllib.parse.urlsplit(path).path)


os.chdir(os.path.dirname(os.path.abspath(__file__)))
port = int(sys.argv[1]) if len(sys.argv) > 1 else 8642
http.server.ThreadingHTTPServer(('127.0.0.1', port), Handler).serve_forever()
