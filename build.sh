#!/usr/bin/env bash
# Installs what the program needs from Debian, then builds it, its stand-ins in stubs/ and its tests.
set -e
cd "$(dirname "$0")"
need=""
for p in mono-complete xvfb ffmpeg xdotool x11-utils libx11-dev libxres-dev gcc make openssl; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
dotnet build tests/Tests.vbproj -nologo -v q
dotnet build stubs/UpdateServer/UpdateServer.vbproj -nologo -v q
# The update server stand-in answers https with this certificate, which Mono is told to trust:
# cert-sync makes the user's trust list this one certificate. Its subject is new each time, as the
# list's files are named by the subject, and its host is in subjectAltName.
cert=stubs/UpdateServer/bin/updates.example
if [ ! -f $cert.pfx ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/O=Update server stand-in $(date +%s%N)/CN=updates.example" \
    -addext subjectAltName=DNS:updates.example -keyout $cert.key -out $cert.pem 2>/dev/null
  openssl pkcs12 -export -in $cert.pem -inkey $cert.key -out $cert.pfx -passout pass: \
    -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1
fi
cert-sync --user --quiet $cert.pem
make -s -C stubs/win32 DEST="$PWD/src/bin/Debug/net48 $PWD/tests/bin/Debug/net48"
