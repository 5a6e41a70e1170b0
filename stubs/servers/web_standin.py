#!/usr/bin/env python3
# Stand-in for the web services the point of sale (007) and 001 look up:
#  - api.exchangerate-api.com  /v4/latest/<BASE>            dollar rate read by ExchangeRate.ObtenerTasaCambio (rates.CRC)
#  - apis.gometa.org           /tdc/tdc.json                 buy/sell dollar rate read by frmPrecioDolar and ExchangeRate.ConsultarDolar
#                              /cedulas/<cedula>             taxpayer lookup of frmActividades (Gometa)
#  - api.hacienda.go.cr        /fe/ae?identificacion=<ced>   taxpayer lookup of frmActividades, frmRegistroClientes, frmRegistroClientesNuevo
#                              /fe/ex?autorizacion=<num>     exemption lookup of frmExonet
#  - www.google.cl             /                             connectivity check (CompruebaConexionInternet in 001 and 007), over http too
# Every answer is built from the records of the data file (read again on each request); anything it doesn't hold is a 404.
import argparse
import datetime
import json
import ssl
import threading
import urllib.parse
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer


def cargar_datos(ruta):
    with open(ruta, encoding="utf-8") as f:
        return json.load(f)


def tasa_cambio(datos, ruta, consulta):
    partes = ruta.strip("/").split("/")
    if len(partes) != 3 or partes[:2] != ["v4", "latest"]:
        return None
    base = partes[2].upper()
    registro = datos.get("tasas", {}).get(base)
    if registro is None:
        return None
    fecha = registro.get("fecha") or datetime.date.today().isoformat()
    momento = datetime.datetime.fromisoformat(fecha).replace(tzinfo=datetime.timezone.utc)
    return {"provider": "https://www.exchangerate-api.com", "base": base, "date": fecha,
            "time_last_updated": int(momento.timestamp()), "rates": registro.get("rates", {})}


def gometa(datos, ruta, consulta):
    if ruta == "/tdc/tdc.json":
        return datos.get("tdc")
    if ruta.startswith("/cedulas/"):
        return datos.get("contribuyentes", {}).get(urllib.parse.unquote(ruta[len("/cedulas/"):]).strip())
    return None


def hacienda(datos, ruta, consulta):
    if ruta == "/fe/ae":
        cedula = consulta.get("identificacion", [""])[0].strip()
        return datos.get("contribuyentes", {}).get(cedula)
    if ruta == "/fe/ex":
        autorizacion = consulta.get("autorizacion", [""])[0].strip()
        return datos.get("exoneraciones", {}).get(autorizacion)
    return None


SERVICIOS = {
    "api.exchangerate-api.com": tasa_cambio,
    "apis.gometa.org": gometa,
    "api.hacienda.go.cr": hacienda,
}


class Peticion(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"
    server_version = "web-standin"

    def responder(self, codigo, cuerpo, tipo):
        datos = cuerpo.encode("utf-8")
        self.send_response(codigo)
        self.send_header("Content-Type", tipo)
        self.send_header("Content-Length", str(len(datos)))
        self.end_headers()
        if self.command != "HEAD":
            self.wfile.write(datos)

    def do_GET(self):
        host = (self.headers.get("Host") or "").split(":")[0].lower()
        url = urllib.parse.urlsplit(self.path)
        consulta = urllib.parse.parse_qs(url.query)
        try:
            datos = cargar_datos(self.server.datos)
        except (OSError, ValueError) as ex:
            self.responder(500, json.dumps({"error": "data file: %s" % ex}), "application/json")
            return
        pagina = datos.get("paginas", {}).get(host + url.path)
        if pagina is not None:
            self.responder(200, pagina, "text/html; charset=utf-8")
            return
        servicio = SERVICIOS.get(host)
        registro = servicio(datos, url.path, consulta) if servicio and self.server.tls else None
        if registro is None:
            self.responder(404, json.dumps({"code": 404, "status": "Not Found", "path": self.path}), "application/json")
        else:
            self.responder(200, json.dumps(registro, ensure_ascii=False), "application/json; charset=utf-8")

    do_HEAD = do_GET

    def log_message(self, formato, *args):
        print("%s %s" % (self.headers.get("Host") if self.headers else "-", formato % args), flush=True)


class Servidor(ThreadingHTTPServer):
    daemon_threads = True

    def finish_request(self, request, client_address):
        # TLS handshake in the request's own thread, so a slow or failing client holds up no other.
        if self.contexto is None:
            return super().finish_request(request, client_address)
        with self.contexto.wrap_socket(request, server_side=True) as seguro:
            super().finish_request(seguro, client_address)


def servidor(puerto, ruta_datos, contexto=None):
    s = Servidor(("0.0.0.0", puerto), Peticion)
    s.datos = ruta_datos
    s.contexto = contexto
    s.tls = contexto is not None
    return s


def main():
    p = argparse.ArgumentParser()
    p.add_argument("--data", required=True)
    p.add_argument("--cert", required=True)
    p.add_argument("--key", required=True)
    p.add_argument("--https-port", type=int, default=443)
    p.add_argument("--http-port", type=int, default=80)
    a = p.parse_args()
    contexto = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
    contexto.minimum_version = ssl.TLSVersion.TLSv1
    contexto.set_ciphers("DEFAULT:@SECLEVEL=0")
    contexto.load_cert_chain(a.cert, a.key)
    seguro = servidor(a.https_port, a.data, contexto)
    plano = servidor(a.http_port, a.data)
    threading.Thread(target=plano.serve_forever, daemon=True).start()
    print("web stand-in: https on %d, http on %d, data %s" % (a.https_port, a.http_port, a.data), flush=True)
    seguro.serve_forever()


if __name__ == "__main__":
    main()
