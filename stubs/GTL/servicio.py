# Stand-in for the licence web service GTL (SOAP, namespace http://licencias.example/LicReg) that
# ElviLin.GTL.GTL calls: _B answers that the service is up, and _A (activation / registration)
# answers every request with empty result codes, which frmLCCL and frmLCCP show as a refusal.
# It issues no key and no licence. Usage: servicio.py <port>  (listens on 127.0.0.1 only).
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer

NS = "http://licencias.example/LicReg"
SOBRE = ('<?xml version="1.0" encoding="utf-8"?>'
         '<soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">'
         '<soap:Body>%s</soap:Body></soap:Envelope>')


class Servicio(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def do_POST(self):
        cuerpo = self.rfile.read(int(self.headers.get("Content-Length") or 0)).decode("utf-8", "replace")
        accion = (self.headers.get("SOAPAction") or "").strip('"')
        if accion.endswith("/_A") or "<_A " in cuerpo or "<_A>" in cuerpo:
            # Sin codigo de resultado, sin datos de licencia: la peticion queda rechazada.
            respuesta = '<_AResponse xmlns="%s"><d></d><e></e><f></f><g></g></_AResponse>' % NS
        elif accion.endswith("/_B") or "<_B" in cuerpo:
            respuesta = '<_BResponse xmlns="%s" />' % NS
        else:
            self.send_error(400)
            return
        datos = (SOBRE % respuesta).encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "text/xml; charset=utf-8")
        self.send_header("Content-Length", str(len(datos)))
        self.end_headers()
        self.wfile.write(datos)

    def log_message(self, formato, *args):
        pass


if __name__ == "__main__":
    HTTPServer(("127.0.0.1", int(sys.argv[1])), Servicio).serve_forever()
