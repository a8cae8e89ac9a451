#!/usr/bin/env python3
"""Stand-in for the product activation service, a licence server that cannot be had here.

It refuses every POST the same way, in the blocks the client reads (a label line, a blank line,
the value lines, a blank line): no key or result, return code 0, activation count -1. It prints
the request line and the form data of each request. Point the client at it with the proxy
setting: http_proxy=http://127.0.0.1:PORT. Usage: activation_service.py [PORT]; port 0 takes a
free one. The first line printed names the port.
"""
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer

REFUSAL = "Result\r\n\r\n\r\nReturnCode\r\n\r\n0\r\n\r\nActivationCount\r\n\r\n-1\r\n\r\n".encode("ascii")


class Refuse(BaseHTTPRequestHandler):
    def do_POST(self):
        body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        print(self.requestline)
        print(body.decode("ascii", "replace"), flush=True)
        self.send_response(200)
        self.send_header("Content-Type", "text/plain")
        self.send_header("Content-Length", str(len(REFUSAL)))
        self.end_headers()
        self.wfile.write(REFUSAL)

    def log_message(self, format, *args):
        pass


server = HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 8765), Refuse)
print("listening on port %d" % server.server_address[1], flush=True)
server.serve_forever()
