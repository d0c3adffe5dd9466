#!/usr/bin/env bash
# Idempotent setup, run as root: installs the Debian packages the program and its tests need, makes and
# trusts a self-signed certificate for dev.miriro.example, maps that name to 127.0.0.1 and starts the
# MIRIRO web service stand-in (stubs/MiriroService) on 127.0.0.1:443.
set -euo pipefail
cd "$(dirname "$0")/MiriroService"
packages="mono-devel libmono-system-windows-forms4.0-cil ca-certificates-mono xvfb xauth openssl curl"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $packages
fi
pfx=/etc/ssl/private/dev.miriro.example.pfx
crt=/usr/local/share/ca-certificates/dev.miriro.example.crt
if [ ! -f $pfx ]; then
    # Mono's store would drop a new certificate that replaces one of the same name: remove the old one first.
    rm -f $crt
    update-ca-certificates
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=dev.miriro.example \
        -addext subjectAltName=DNS:dev.miriro.example -keyout $pfx.key -out $crt
    openssl pkcs12 -export -passout pass: -inkey $pfx.key -in $crt -out $pfx
    update-ca-certificates
fi
grep -q ' dev.miriro.example$' /etc/hosts || echo '127.0.0.1 dev.miriro.example' >> /etc/hosts
answer() { curl -s -X POST https://dev.miriro.example/internet.asp; }
if [ "$(answer)" != ok ]; then
    dotnet build -v q -o bin/service
    ASPNETCORE_URLS=https://127.0.0.1:443 ASPNETCORE_Kestrel__Certificates__Default__Path=$pfx \
        nohup dotnet bin/service/MiriroService.dll > bin/service.log 2>&1 &
    for _ in $(seq 60); do [ "$(answer)" = ok ] && break; sleep 1; done
    [ "$(answer)" = ok ]
fi
