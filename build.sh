#!/usr/bin/env bash
# Installs what the program needs from Debian, then builds it, its stand-ins in stubs/ and its tests.
set -e
cd "$(dirname "$0")"
need=""
for p in mono-complete xvfb ffmpeg xdotool x11-utils libx11-dev libxres-dev gcc make; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
dotnet build tests/Tests.vbproj -nologo -v q
dotnet build stubs/UpdateServer/UpdateServer.vbproj -nologo -v q
make -s -C stubs/win32 DEST="$PWD/src/bin/Debug/net48 $PWD/tests/bin/Debug/net48"
