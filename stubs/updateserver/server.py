"""Stand-in for Hide's update server (ndServer), which can't be had here.

Serves the files of a folder by their URL path on 127.0.0.1 at a port:
    python3 server.py FOLDER PORT
The program reaches it as its HTTP proxy (http_proxy=http://127.0.0.1:PORT/), so ndServer stays as
it is and each request line carries the whole URL, of which only the path is used.
"""
import sys
from functools import partial
from http.server import HTTPServer, SimpleHTTPRequestHandler
from urllib.parse import urlsplit


class Handler(SimpleHTTPRequestHandler):
    def translate_path(self, path):
        return super().translate_path(urlsplit(path).path)


if __name__ == "__main__":
    folder, port = sys.argv[1], int(sys.argv[2])
    HTTPServer(("127.0.0.1", port), partial(Handler, directory=folder)).serve_forever()
