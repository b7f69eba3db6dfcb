#!/usr/bin/env python3
# Stand-in for the maker's update server, which can't be had: a local HTTP server, reached as the
# program's proxy (Помощь -> "Настройки прокси-сервера": 127.0.0.1 and the port printed at start),
# that serves the files of the folder it is given. A request through a proxy carries the absolute URL;
# its path, the host left aside, names the file under the folder (http://host/files/a.txt -> FOLDER/files/a.txt).
# Usage: python3 stubs/update-server.py FOLDER [PORT]; it prints the port. With no PORT it takes the first
# free one from 20000 up: the program keeps the proxy port in a Short, so it must stay under 32768.
import functools, http.server, sys, urllib.parse


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        return super().translate_path(urllib.parse.urlsplit(path).path)


for port in [int(sys.argv[2])] if len(sys.argv) > 2 else range(20000, 32768):
    try:
        server = http.server.ThreadingHTTPServer(("127.0.0.1", port), functools.partial(Handler, directory=sys.argv[1]))
        break
    except OSError:
        if len(sys.argv) > 2 or port == 32767:
            raise
print(server.server_address[1], flush=True)
server.serve_forever()
