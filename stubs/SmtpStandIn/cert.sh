#!/bin/sh
# Makes the SMTP stand-in's certificate for localhost (127.0.0.1) (once, into bin/, not committed) and has
# Mono trust it for this user (cert-sync --user).
cd "$(dirname "$0")" && mkdir -p bin
if [ ! -f bin/smtp.pfx ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost" \
    -addext "subjectAltName=IP:127.0.0.1,DNS:localhost" -addext "basicConstraints=critical,CA:TRUE" \
    -keyout bin/smtp.key -out bin/smtp.pem 2>/dev/null || exit 1
  openssl pkcs12 -export -in bin/smtp.pem -inkey bin/smtp.key -out bin/smtp.pfx -passout pass: \
    -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 || exit 1
fi
cert-sync --quiet --user bin/smtp.pem
