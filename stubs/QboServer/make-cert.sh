#!/bin/bash
# Part of the QboServer stand-in (the online accounting service and its sign-in portal, served on
# this machine). Makes the self-signed certificate it serves, for 127.0.0.1 and localhost, and has
# Mono trust it (cert-sync --user), so the program's own HTTPS calls validate it unchanged.
# Usage: make-cert.sh [folder]   (default: the cert folder beside this script)
# Writes qboserver.pem (certificate), qboserver.key and qboserver.pfx (password "qboserver").
set -e
dir="${1:-$(cd "$(dirname "$0")" && pwd)/cert}"
mkdir -p "$dir"
if [ ! -f "$dir/qboserver.pfx" ]; then
    # Mono matches the host name against DNS entries only, hence 127.0.0.1 as a DNS entry too.
    # A subject of its own for each certificate made: cert-sync files trusted certificates by
    # subject, and would drop a new one that shares the old one's subject.
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 \
        -subj "/O=QboServer stand-in $(date +%s%N)/CN=127.0.0.1" \
        -addext "subjectAltName=IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost" \
        -addext "basicConstraints=critical,CA:TRUE" \
        -addext "keyUsage=critical,digitalSignature,keyEncipherment,keyCertSign" \
        -addext "extendedKeyUsage=serverAuth" \
        -keyout "$dir/qboserver.key" -out "$dir/qboserver.pem" 2>/dev/null
    # Mono reads only the older PKCS#12 encryption.
    openssl pkcs12 -export -in "$dir/qboserver.pem" -inkey "$dir/qboserver.key" \
        -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 \
        -passout pass:qboserver -out "$dir/qboserver.pfx"
fi
# cert-sync --user makes the user store hold exactly this certificate.
cert-sync --user "$dir/qboserver.pem" >/dev/null
echo "$dir/qboserver.pfx"
