#!/usr/bin/env bash
# Installs and builds everything, then runs the tests under Mono on an Xvfb display.
set -e
cd "$(dirname "$0")/.."
./build.sh
if [ -z "$DISPLAY" ]; then
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  xvfb=$!
  export DISPLAY=:98
  for i in $(seq 100); do xdpyinfo >/dev/null 2>&1 && break; sleep 0.1; done
fi
mono stubs/UpdateServer/bin/UpdateServer.exe 8642 stubs/UpdateServer/bin/updates.example.pfx &
server=$!
trap 'kill $server ${xvfb:-} 2>/dev/null' EXIT
export http_proxy=http://127.0.0.1:8642 PATH="$PWD/stubs:$PATH"
bin=tests/bin/Debug/net48
cp -r ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/. "$bin/"
cd "$bin"
mono xunit.console.exe Tests.dll -noshadow
