"""Stand-in for the licence server (biweb/serial.aspx) that FenraVel.exe's form_serialn posts to.

It always refuses: every POST is answered "falso", so no serial is ever granted and the program
stays in its demo/trial state. Listens on 127.0.0.1; config1.ini [section] url_lic points at it.
Usage: licserver.py [PORT]   (port 0 or none: a free port; the port is printed on the first line)
"""
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer


class Handler(BaseHTTPRequestHandler):
    def do_POST(self):
        self.rfile.read(int(self.headers.get("Content-Length") or 0))
        self.send_response(200)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", "5")
        self.end_headers()
        self.wfile.write(b"falso")

    def log_message(self, *args):
        pass


if __name__ == "__main__":
    server = HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 0), Handler)
    print(server.server_address[1], flush=True)
    server.serve_forever()
