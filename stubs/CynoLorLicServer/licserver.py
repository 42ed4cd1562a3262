"""Stand-in for the licence web service (cadLicServices.asmx) that 015 CynoLor's Licenca control polls.

It always refuses: every SOAP call is answered with a SOAP fault, so no licence is ever granted and
the control falls back to its cached expiry date. Listens on 127.0.0.1.
Usage: licserver.py [PORT]   (port 0 or none: a free port; the port is printed on the first line)
"""
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer

FAULT = b"""<?xml version="1.0" encoding="utf-8"?>
<soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/"><soap:Body><soap:Fault>
<faultcode>soap:Server</faultcode><faultstring>Licenca recusada</faultstring>
</soap:Fault></soap:Body></soap:Envelope>"""


class Handler(BaseHTTPRequestHandler):
    def do_POST(self):
        self.rfile.read(int(self.headers.get("Content-Length") or 0))
        self.send_response(500)
        self.send_header("Content-Type", "text/xml; charset=utf-8")
        self.send_header("Content-Length", str(len(FAULT)))
        self.end_headers()
        self.wfile.write(FAULT)

    def log_message(self, *args):
        pass


server = HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 0), Handler)
print(server.server_address[1], flush=True)
server.serve_forever()
