#!/usr/bin/env bash
# Starts the program as a user would, on an Xvfb display, with the stand-ins from stubs/.
set -e
cd "$(dirname "$0")"
./build.sh
if [ -z "$DISPLAY" ]; then
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:99
  for i in $(seq 100); do xdpyinfo >/dev/null 2>&1 && break; sleep 0.1; done
fi
mono stubs/UpdateServer/bin/UpdateServer.exe 8642 stubs/UpdateServer/bin/updates.example.pfx &
trap 'kill $! 2>/dev/null' EXIT
export http_proxy=http://127.0.0.1:8642 PATH="$PWD/stubs:$PATH"
mono src/bin/Debug/net48/BasicScreenRecorder.exe
