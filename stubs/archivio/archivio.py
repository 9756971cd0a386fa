#!/usr/bin/env python3
# Stand-in for the DALVOLIX extracts archive (HTTP) read by src/DALVOLIX.vb, on 127.0.0.1.
# Everything is computed from a data folder holding one sub-folder per province:
#   /cartelle.aspx       one header line, then the province folders
#   /elenco.aspx?PR=XX   one header line, then the PNG images of folder XX
#   /XX/<name>           the file itself
# Lines end with CRLF. Start: python3 stubs/archivio/archivio.py PORT [DATA_FOLDER]
# (default data folder: stubs/archivio/dati).
import os, sys
from functools import partial
from http.server import HTTPServer, SimpleHTTPRequestHandler
from urllib.parse import urlsplit, parse_qs

DATI = os.path.abspath(sys.argv[2] if len(sys.argv) > 2 else os.path.join(os.path.dirname(__file__), "dati"))


class Archivio(SimpleHTTPRequestHandler):
    def do_GET(self):
        parti = urlsplit(self.path)
        pagina = parti.path.lower()
        if pagina == "/cartelle.aspx":
            righe = sorted(n for n in os.listdir(DATI) if os.path.isdir(os.path.join(DATI, n)))
            self.elenco("Cartelle", righe)
        elif pagina == "/elenco.aspx":
            pr = os.path.basename(parse_qs(parti.query).get("PR", [""])[0])
            cartella = os.path.join(DATI, pr)
            if not pr or not os.path.isdir(cartella):
                self.send_error(404)
                return
            righe = sorted(n for n in os.listdir(cartella) if n.upper().endswith(".PNG"))
            self.elenco("Elenco " + pr, righe)
        else:
            super().do_GET()

    def elenco(self, intestazione, righe):
        testo = "".join(r + "\r\n" for r in [intestazione] + righe).encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(testo)))
        self.end_headers()
        self.wfile.write(testo)


HTTPServer(("127.0.0.1", int(sys.argv[1])), partial(Archivio, directory=DATI)).serve_forever()
