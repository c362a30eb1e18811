#!/usr/bin/env bash
# STAND-IN for the vendor's splash server: makes a self-signed certificate for www.vendor.example,
# trusts it for Mono, maps the name to 127.0.0.1 in /etc/hosts and starts server.py in the
# background. Running it again restarts it. Stop it with: kill "$(cat stubs/vendor-splash/server.pid)"
set -e
cd "$(dirname "$0")"
if [ ! -f cert.pem ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=www.vendor.example" \
    -addext "subjectAltName=DNS:www.vendor.example" -keyout key.pem -out cert.pem 2>/dev/null
fi
# Mono's store files a certificate under its subject's hash: an older one for this name is removed
# first, or syncing the new one would remove it again.
rm -f "$HOME/.config/.mono/new-certs/Trust/$(openssl x509 -noout -subject_hash -in cert.pem).0"
cert-sync --quiet --user cert.pem >/dev/null
grep -q "www.vendor.example" /etc/hosts || echo "127.0.0.1 www.vendor.example" >> /etc/hosts
# A stand-in started before, from this folder or another copy, is stopped and this one started.
pkill -f "vendor-splash/server.py" && sleep 0.5 || true
nohup python3 "$PWD/server.py" >server.log 2>&1 &
echo $! > server.pid
for _ in $(seq 40); do (echo > /dev/tcp/127.0.0.1/443) 2>/dev/null && break; sleep 0.25; done
