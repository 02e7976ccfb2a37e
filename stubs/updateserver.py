# Stand-in for the update server behind http://www.toolupdates.example/, which cannot be had here.
# It serves the files of one folder under any host name: a client that uses it as its HTTP proxy
# (http_proxy=http://127.0.0.1:PORT) gets those files for every absolute URL it asks for.
# Usage: python3 updateserver.py FOLDER PORT
import functools
import http.server
import sys
import urllib.parse


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        # A request through a proxy names the whole URL; only its path selects the file.
        return super().translate_path(urllib.parse.urlsplit(path).path)


folder, port = sys.argv[1], int(sys.argv[2])
server = http.server.ThreadingHTTPServer(("127.0.0.1", port), functools.partial(Handler, directory=folder))
server.serve_forever()
