#!/usr/bin/env python3
"""Stand-in for the Password.NET update server, on loopback.

    python3 stubs/update_server.py PORT FOLDER

FOLDER holds one subfolder per version, named by that version (for example 1.0.0.1), with the
files that bring the program up to it. updates.php answers, for the version the program sends,
the INI that dlgAktualizace.DownloadFile reads: [Password.NET] AktualniVerze (the newest
version) and Server1 (where the files are), and a section per version on the way up with
PocetSouboru, FileNO (path on the server), FileNK (name in the program's folder) and
DalsiVerze (the next version). Any other path is served from FOLDER. The program reaches it
through http_proxy, with the address in its code unchanged.
"""
import os
import sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, unquote, urlsplit


def verze(text):
    try:
        return tuple(int(c) for c in text.split('.'))
    except ValueError:
        return None


class Aktualizace(BaseHTTPRequestHandler):
    slozka = '.'

    def do_GET(self):
        adresa = urlsplit(self.path)
        if adresa.path.endswith('/updates.php'):
            self.odpoved(self.ini(adresa).encode('cp1250'), 'text/plain; charset=windows-1250')
            return
        cesta = os.path.realpath(os.path.join(self.slozka, unquote(adresa.path.split('/Files/', 1)[-1]).lstrip('/')))
        if not cesta.startswith(os.path.realpath(self.slozka) + os.sep) or not os.path.isfile(cesta):
            self.send_error(404)
            return
        with open(cesta, 'rb') as soubor:
            self.odpoved(soubor.read(), 'application/octet-stream')

    def ini(self, adresa):
        program = parse_qs(adresa.query).get('version', ['0'])[0]
        novejsi = sorted((v for v in (verze(n) for n in os.listdir(self.slozka)
                                      if os.path.isdir(os.path.join(self.slozka, n))) if v and v > verze(program)))
        nazvy = ['.'.join(map(str, v)) for v in novejsi]
        server = '%s://%s%s' % (adresa.scheme or 'http', adresa.netloc or self.headers.get('Host', ''),
                                adresa.path.rsplit('/Updates/', 1)[0] + '/Files/')
        radky = ['[Password.NET]', 'AktualniVerze=' + (nazvy[-1] if nazvy else program), 'Server1=' + server]
        for odkud, kam in zip([program] + nazvy, nazvy):
            soubory = sorted(os.listdir(os.path.join(self.slozka, kam)))
            radky += ['[%s]' % odkud, 'PocetSouboru=%d' % len(soubory)]
            for i, jmeno in enumerate(soubory, 1):
                radky += ['File%dO=%s/%s' % (i, kam, jmeno), 'File%dK=%s' % (i, jmeno)]
            radky.append('DalsiVerze=' + kam)
        return '\r\n'.join(radky) + '\r\n'

    def odpoved(self, data, typ):
        self.send_response(200)
        self.send_header('Content-Type', typ)
        self.send_header('Content-Length', str(len(data)))
        self.end_headers()
        self.wfile.write(data)


if __name__ == '__main__':
    Aktualizace.slozka = sys.argv[2]
    ThreadingHTTPServer(('127.0.0.1', int(sys.argv[1])), Aktualizace).serve_forever()
