#!/usr/bin/env bash
# Starts the mail stand-ins on this machine:
#  - POP3 over TLS on 995 for pop.gmail.com (Debian's dovecot), serving the mails put in $MAIL_ROOT/pop/<user>/new/;
#  - SMTP on 587 with STARTTLS + AUTH LOGIN/PLAIN for smtp.gmail.com (smtp_standin.py), storing each message in $MAIL_ROOT/sent/.
# It installs what is missing (apt), makes a self-signed certificate for both names, makes Mono trust it (cert-sync),
# and points both names at this machine in /etc/hosts. Run as root; running it again restarts both.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
source "$here/mail.conf"
certdir=/etc/ssl/mail-standin

if ! command -v dovecot >/dev/null || ! command -v python3 >/dev/null || ! command -v cert-sync >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends dovecot-pop3d python3 openssl ca-certificates ca-certificates-mono >/dev/null
fi

# Certificate for both host names, trusted by the system store and Mono's machine store (the system bundle,
# which holds the other stand-ins' certificates too: cert-sync keeps only what the bundle holds).
if [ ! -f "$certdir/mail.crt" ]; then
  mkdir -p "$certdir"
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -keyout "$certdir/mail.key" -out "$certdir/mail.crt" \
    -subj "/CN=pop.gmail.com" -addext "subjectAltName=DNS:pop.gmail.com,DNS:smtp.gmail.com" \
    -addext "basicConstraints=critical,CA:TRUE" 2>/dev/null
  chmod 644 "$certdir/mail.key"
fi
if ! cmp -s "$certdir/mail.crt" /usr/local/share/ca-certificates/mail-standin.crt; then
  cp "$certdir/mail.crt" /usr/local/share/ca-certificates/mail-standin.crt
  update-ca-certificates >/dev/null 2>&1
fi
cert-sync --quiet /etc/ssl/certs/ca-certificates.crt >/dev/null

# Host names of the code pointed at this machine.
for nombre in pop.gmail.com smtp.gmail.com; do
  grep -qE "^[^#]*[[:space:]]$nombre([[:space:]]|\$)" /etc/hosts || echo "127.0.0.1 $nombre" >> /etc/hosts
done

# Mailbox logins: the one in mail.conf plus the hacienda row Id=1 of the database pos when it has one.
id vmail >/dev/null 2>&1 || useradd -r -M -d /nonexistent -s /usr/sbin/nologin vmail
mkdir -p "$MAIL_ROOT"/{run,state,index,sent}
{
  echo "$MAIL_USER $MAIL_PASSWORD"
  mysql -N -B -e "SELECT CorreoElectronicoRecepcion, ClaveCorreo FROM pos.hacienda WHERE Id=1" 2>/dev/null | tr '\t' ' ' || true
} | awk 'NF==2' > "$MAIL_ROOT/users.txt"
awk '{print tolower($1) ":{PLAIN}" $2}' "$MAIL_ROOT/users.txt" > "$MAIL_ROOT/users.dovecot"
while read -r usuario _; do
  buzon="$MAIL_ROOT/pop/${usuario,,}"
  mkdir -p "$buzon"/{new,cur,tmp}
done < "$MAIL_ROOT/users.txt"
chown -R vmail:vmail "$MAIL_ROOT/pop" "$MAIL_ROOT/index"
chmod -R a+rwX "$MAIL_ROOT/pop" "$MAIL_ROOT/sent"

# POP3: dovecot with this folder's configuration.
sed -e "s#@ROOT@#$MAIL_ROOT#g" -e "s#@CERT@#$certdir#g" "$here/dovecot.conf" > "$MAIL_ROOT/dovecot.conf"
dovecot -c "$MAIL_ROOT/dovecot.conf" stop >/dev/null 2>&1 || true
for i in $(seq 20); do pgrep -f "dovecot -c $MAIL_ROOT/dovecot.conf" >/dev/null || break; sleep 0.5; done
dovecot -c "$MAIL_ROOT/dovecot.conf"

# SMTP: the Python stand-in.
if [ -f "$MAIL_ROOT/smtp.pid" ]; then kill "$(cat "$MAIL_ROOT/smtp.pid")" 2>/dev/null || true; sleep 0.5; fi
setsid nohup python3 "$here/smtp_standin.py" --port 587 --cert "$certdir/mail.crt" --key "$certdir/mail.key" \
  --users "$MAIL_ROOT/users.txt" --out "$MAIL_ROOT/sent" > "$MAIL_ROOT/smtp.log" 2>&1 < /dev/null &
echo $! > "$MAIL_ROOT/smtp.pid"

for i in $(seq 40); do
  (exec 3<>/dev/tcp/pop.gmail.com/995) 2>/dev/null && (exec 3<>/dev/tcp/smtp.gmail.com/587) 2>/dev/null && break
  sleep 0.5
done
echo "mail stand-ins ready: pop.gmail.com:995 (mailbox $MAIL_ROOT/pop/<user>/new), smtp.gmail.com:587 (sent mail in $MAIL_ROOT/sent), login $MAIL_USER"
