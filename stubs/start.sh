#!/bin/bash
# Starts the stand-ins: points the names that the program uses at this machine, and starts the
# SMTP stand-in (stubs/smtp) with a certificate for smtp.mail.yahoo.com that Mono trusts.
# Running it twice does no harm. SMTP_STAND_IN sets its folder (default /tmp/smtp-stand-in).
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
sudo=""
[ "$(id -u)" = 0 ] || sudo=sudo
for name in smtp.mail.yahoo.com www.google.com www.google.ae www.example.com; do
    grep -qE "^127\.0\.0\.1[[:space:]]+$name\$" /etc/hosts || echo "127.0.0.1 $name" | $sudo tee -a /etc/hosts >/dev/null
done
state="${SMTP_STAND_IN:-/tmp/smtp-stand-in}"
mkdir -p "$state/mail"
if [ ! -f "$state/cert.pem" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=smtp.mail.yahoo.com" \
        -addext "subjectAltName=DNS:smtp.mail.yahoo.com" -keyout "$state/key.pem" -out "$state/cert.pem" 2>/dev/null
fi
cert-sync --user "$state/cert.pem" >/dev/null
answers() { (exec 3<>/dev/tcp/127.0.0.1/587) 2>/dev/null; }
if ! answers; then
    $sudo nohup /usr/bin/python3 "$here/smtp/server.py" "$state/mail" "$state/cert.pem" "$state/key.pem" \
        >"$state/server.log" 2>&1 &
    for _ in $(seq 50); do answers && break; sleep 0.2; done
    answers || { cat "$state/server.log"; exit 1; }
fi
echo "SMTP stand-in on 127.0.0.1:587 as smtp.mail.yahoo.com; messages land in $state/mail"
