#!/usr/bin/env bash
# Starts the web stand-in (web_standin.py) on this machine: https on 443 for api.exchangerate-api.com, apis.gometa.org,
# api.hacienda.go.cr and www.google.cl, plain http on 80 for www.google.cl, answering from the records of the data file
# ($WEB_DATA, default web_data.json beside this script, read again on every request).
# It installs what is missing (apt), makes one self-signed certificate for all four names, makes Mono (cert-sync) and
# the system store trust it, and points the names at this machine in /etc/hosts. Run as root; running it again restarts it.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
WEB_DATA=${WEB_DATA:-$here/web_data.json}
WEB_ROOT=${WEB_ROOT:-/var/web-standin}
certdir=/etc/ssl/web-standin
nombres="api.exchangerate-api.com apis.gometa.org api.hacienda.go.cr www.google.cl"

if ! command -v python3 >/dev/null || ! command -v cert-sync >/dev/null || ! command -v update-ca-certificates >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends python3 openssl ca-certificates ca-certificates-mono >/dev/null
fi

# One certificate for every name, trusted by the system store (curl) and Mono's machine store (the system bundle,
# which holds the other stand-ins' certificates too: cert-sync keeps only what the bundle holds).
if [ ! -f "$certdir/web.crt" ]; then
  mkdir -p "$certdir"
  san=$(printf 'DNS:%s,' $nombres)
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -keyout "$certdir/web.key" -out "$certdir/web.crt" \
    -subj "/CN=api.hacienda.go.cr" -addext "subjectAltName=${san%,}" \
    -addext "basicConstraints=critical,CA:TRUE" 2>/dev/null
  chmod 644 "$certdir/web.key"
fi
if ! cmp -s "$certdir/web.crt" /usr/local/share/ca-certificates/web-standin.crt; then
  cp "$certdir/web.crt" /usr/local/share/ca-certificates/web-standin.crt
  update-ca-certificates >/dev/null 2>&1
fi
cert-sync --quiet /etc/ssl/certs/ca-certificates.crt >/dev/null

# Host names of the code pointed at this machine.
for nombre in $nombres; do
  grep -qE "^[^#]*[[:space:]]$nombre([[:space:]]|\$)" /etc/hosts || echo "127.0.0.1 $nombre" >> /etc/hosts
done

# The stand-in itself.
mkdir -p "$WEB_ROOT"
if [ -f "$WEB_ROOT/web.pid" ]; then
  kill "$(cat "$WEB_ROOT/web.pid")" 2>/dev/null || true
  for i in $(seq 20); do kill -0 "$(cat "$WEB_ROOT/web.pid")" 2>/dev/null || break; sleep 0.25; done
fi
setsid nohup python3 "$here/web_standin.py" --data "$WEB_DATA" --cert "$certdir/web.crt" --key "$certdir/web.key" \
  --https-port 443 --http-port 80 > "$WEB_ROOT/web.log" 2>&1 < /dev/null &
echo $! > "$WEB_ROOT/web.pid"

for i in $(seq 40); do
  (exec 3<>/dev/tcp/api.hacienda.go.cr/443) 2>/dev/null && (exec 3<>/dev/tcp/www.google.cl/80) 2>/dev/null && break
  sleep 0.25
done
echo "web stand-in ready: https://{${nombres// /,}} and http://www.google.cl, data $WEB_DATA, log $WEB_ROOT/web.log"
