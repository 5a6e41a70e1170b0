#!/usr/bin/env python3
# Stand-in for the SMTP server smtp.gmail.com (port 587, STARTTLS, AUTH LOGIN/PLAIN) that 001 and 007 send mail through.
# It checks the login it is given against the users file ("user password" per line) and stores every accepted
# message, attachments included, as one .eml file in the output folder.
import argparse
import base64
import datetime
import os
import socketserver
import ssl
import uuid


def leer_usuarios(ruta):
    usuarios = {}
    with open(ruta, encoding="utf-8") as f:
        for linea in f:
            partes = linea.strip().split(None, 1)
            if len(partes) == 2 and not partes[0].startswith("#"):
                usuarios[partes[0]] = partes[1]
    return usuarios


class Sesion(socketserver.StreamRequestHandler):
    def responder(self, texto):
        self.wfile.write((texto + "\r\n").encode("utf-8"))
        self.wfile.flush()

    def leer(self):
        linea = self.rfile.readline(65536)
        if not linea:
            raise EOFError()
        return linea.decode("utf-8", "replace").rstrip("\r\n")

    def login_valido(self, usuario, clave):
        return leer_usuarios(self.server.usuarios).get(usuario) == clave

    def handle(self):
        tls = False
        autenticado = False
        remitente, destinatarios = None, []
        self.responder("220 %s ESMTP stand-in" % self.server.nombre)
        try:
            while True:
                linea = self.leer()
                comando = linea.split(" ", 1)[0].upper()
                argumento = linea[len(comando):].strip()
                if comando in ("EHLO", "HELO"):
                    if comando == "HELO":
                        self.responder("250 %s" % self.server.nombre)
                        continue
                    extras = ["AUTH LOGIN PLAIN"] if tls else ["STARTTLS"]
                    lineas = [self.server.nombre, "SIZE 52428800", "8BITMIME"] + extras
                    for l in lineas[:-1]:
                        self.responder("250-" + l)
                    self.responder("250 " + lineas[-1])
                elif comando == "STARTTLS" and not tls:
                    self.responder("220 2.0.0 Ready to start TLS")
                    self.request = self.server.contexto.wrap_socket(self.request, server_side=True)
                    self.rfile = self.request.makefile("rb")
                    self.wfile = self.request.makefile("wb")
                    tls = True
                    autenticado = False
                elif comando == "AUTH":
                    if not tls:
                        self.responder("530 5.7.0 Must issue a STARTTLS command first")
                        continue
                    partes = argumento.split()
                    metodo = partes[0].upper() if partes else ""
                    if metodo == "PLAIN":
                        dato = partes[1] if len(partes) > 1 else None
                        if dato is None:
                            self.responder("334 ")
                            dato = self.leer()
                        campos = base64.b64decode(dato).decode("utf-8", "replace").split("\0")
                        usuario, clave = (campos[1], campos[2]) if len(campos) == 3 else ("", "")
                    elif metodo == "LOGIN":
                        if len(partes) > 1:
                            usuario = base64.b64decode(partes[1]).decode("utf-8", "replace")
                        else:
                            self.responder("334 " + base64.b64encode(b"Username:").decode())
                            usuario = base64.b64decode(self.leer()).decode("utf-8", "replace")
                        self.responder("334 " + base64.b64encode(b"Password:").decode())
                        clave = base64.b64decode(self.leer()).decode("utf-8", "replace")
                    else:
                        self.responder("504 5.5.4 Unrecognized authentication type")
                        continue
                    if self.login_valido(usuario, clave):
                        autenticado = True
                        self.responder("235 2.7.0 Accepted")
                    else:
                        self.responder("535 5.7.8 Username and Password not accepted")
                elif comando == "MAIL":
                    if not autenticado:
                        self.responder("530 5.7.0 Authentication Required")
                        continue
                    remitente, destinatarios = argumento, []
                    self.responder("250 2.1.0 OK")
                elif comando == "RCPT":
                    if remitente is None:
                        self.responder("503 5.5.1 MAIL first")
                        continue
                    destinatarios.append(argumento)
                    self.responder("250 2.1.5 OK")
                elif comando == "DATA":
                    if not destinatarios:
                        self.responder("503 5.5.1 RCPT first")
                        continue
                    self.responder("354 Go ahead")
                    lineas = []
                    while True:
                        l = self.rfile.readline(1048576)
                        if not l:
                            raise EOFError()
                        if l.rstrip(b"\r\n") == b".":
                            break
                        if l.startswith(b".."):
                            l = l[1:]
                        lineas.append(l)
                    nombre = datetime.datetime.now().strftime("%Y%m%d-%H%M%S-") + uuid.uuid4().hex[:8] + ".eml"
                    os.makedirs(self.server.salida, exist_ok=True)
                    with open(os.path.join(self.server.salida, nombre), "wb") as f:
                        f.write(b"".join(lineas))
                    remitente, destinatarios = None, []
                    self.responder("250 2.0.0 OK " + nombre)
                elif comando == "RSET":
                    remitente, destinatarios = None, []
                    self.responder("250 2.0.0 OK")
                elif comando == "NOOP":
                    self.responder("250 2.0.0 OK")
                elif comando == "QUIT":
                    self.responder("221 2.0.0 closing connection")
                    return
                else:
                    self.responder("502 5.5.1 Unrecognized command")
        except (EOFError, ConnectionError, ssl.SSLError, ValueError):
            return


class Servidor(socketserver.ThreadingMixIn, socketserver.TCPServer):
    allow_reuse_address = True
    daemon_threads = True


def main():
    p = argparse.ArgumentParser()
    p.add_argument("--port", type=int, default=587)
    p.add_argument("--cert", required=True)
    p.add_argument("--key", required=True)
    p.add_argument("--users", required=True)
    p.add_argument("--out", required=True)
    p.add_argument("--name", default="smtp.gmail.com")
    a = p.parse_args()
    servidor = Servidor(("", a.port), Sesion)
    servidor.contexto = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
    # Mono's SmtpClient may offer only TLS 1.0, so older protocol versions are accepted too.
    servidor.contexto.minimum_version = ssl.TLSVersion.TLSv1
    servidor.contexto.set_ciphers("DEFAULT:@SECLEVEL=0")
    servidor.contexto.load_cert_chain(a.cert, a.key)
    servidor.usuarios, servidor.salida, servidor.nombre = a.users, a.out, a.name
    servidor.serve_forever()


if __name__ == "__main__":
    main()
