#!/bin/sh
# Makes the SMTP stand-in's certificate for localhost (127.0.0.1) and has Mono trust it for this
# user (cert-sync --user). One certificate serves every checkout on the machine: it is made once
# beside the user's Mono store and copied into bin/ (nothing committed), since cert-sync keeps
# only the certificates of its last list.
cd "$(dirname "$0")" && mkdir -p bin
C="$HOME/.config/.mono/smtp-stand-in"
if [ ! -f "$C/smtp.pfx" ]; then
  mkdir -p "$C"
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost" \
    -addext "subjectAltName=IP:127.0.0.1,DNS:localhost" -addext "basicConstraints=critical,CA:TRUE" \
    -keyout "$C/smtp.key" -out "$C/smtp.pem" 2>/dev/null || exit 1
  openssl pkcs12 -export -in "$C/smtp.pem" -inkey "$C/smtp.key" -out "$C/smtp.pfx" -passout pass: \
    -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 || exit 1
fi
cp "$C/smtp.pem" "$C/smtp.pfx" bin/ || exit 1
cert-sync --quiet --user bin/smtp.pem
