#!/usr/bin/env bash
# Stand-in setup for trying and testing TalriNix on this machine; run as root. It builds and starts
# the stub update server (UpdateServer.vb) on https://updates.example with a self-signed certificate
# that Mono trusts, points updates.example and www.updates.example at 127.0.0.1 in /etc/hosts, and
# mounts a folder (CARD_DIR, default /tmp/talrinix-card, made with an empty sys folder) at /mnt/card
# as the memory card drive. Generated files go to stubs/run/; the server's log is run/server.log.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
run=$here/run
card_dir=${CARD_DIR:-/tmp/talrinix-card}
mkdir -p "$run"

if [ ! -f "$run/cert.pfx" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=updates.example" \
    -addext "subjectAltName=DNS:updates.example,DNS:www.updates.example" \
    -keyout "$run/key.pem" -out "$run/cert.pem" 2>/dev/null
  openssl pkcs12 -export -in "$run/cert.pem" -inkey "$run/key.pem" -out "$run/cert.pfx" -passout pass:
fi
if ! cmp -s "$run/cert.pem" /usr/local/share/ca-certificates/updates.example.crt; then
  cp "$run/cert.pem" /usr/local/share/ca-certificates/updates.example.crt
  update-ca-certificates >/dev/null
  cert-sync --quiet /etc/ssl/certs/ca-certificates.crt
fi
grep -q ' updates.example' /etc/hosts || echo '127.0.0.1 updates.example www.updates.example' >> /etc/hosts

mkdir -p "$card_dir/sys" /mnt/card
mountpoint -q /mnt/card || mount --bind "$card_dir" /mnt/card

dotnet build -c Release -o "$run/server" "$here/UpdateServer.vbproj" >"$run/build.log" || { cat "$run/build.log"; exit 1; }
pkill -f 'server/UpdateServer.dll' || true
nohup dotnet "$run/server/UpdateServer.dll" "$here" "$run/cert.pfx" >"$run/server.log" 2>&1 &
for _ in $(seq 50); do
  curl -sf https://updates.example/1click/v2/kiyaku_v2.txt >/dev/null && { echo "stub update server up, card at /mnt/card"; exit 0; }
  sleep 0.2
done
echo "stub update server did not start:"; cat "$run/server.log"; exit 1
