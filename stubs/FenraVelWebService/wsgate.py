"""Stand-in for the web-service gate that FenraVel.exe checks its keys against (config_geral.ini
[geral] url_ws, chave_ws, chavepropria_ws, contrachave_ws: form4_projeton's key test and the login's
`acessar`).

A GET with ?chave=<chave>&chavepropria=<chavepropria> is answered
{"retorno":true,"contraChave":"<contrachave>","error":[]} when both keys are the ones it was started
with, else {"retorno":false,"contraChave":"","error":["Chave inválida"]}.
Listens on 127.0.0.1. Usage: wsgate.py CHAVE CHAVEPROPRIA CONTRACHAVE [PORT]
(port 0 or none: a free port; the port is printed on the first line)
"""
import json
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs, urlparse

CHAVE, PROPRIA, CONTRA = sys.argv[1:4]


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        q = parse_qs(urlparse(self.path).query)
        if q.get("chave") == [CHAVE] and q.get("chavepropria") == [PROPRIA]:
            answer = {"retorno": True, "contraChave": CONTRA, "error": []}
        else:
            answer = {"retorno": False, "contraChave": "", "error": ["Chave inválida"]}
        body = json.dumps(answer, ensure_ascii=False, separators=(",", ":")).encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "application/json; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, *args):
        pass


if __name__ == "__main__":
    server = HTTPServer(("127.0.0.1", int(sys.argv[4]) if len(sys.argv) > 4 else 0), Handler)
    print(server.server_address[1], flush=True)
    server.serve_forever()
