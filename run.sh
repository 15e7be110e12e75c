#!/usr/bin/env bash
# Builds hiddis, its stand-ins (stubs/) and its tests, then either
#   ./run.sh test            runs the tests, on a HOME of their own, or
#   ./run.sh [protocolN]     starts the program with the stand-ins (see README.md).
set -e
root="$(cd "$(dirname "$0")" && pwd)"
program="$root/src/bin/Release/net48"
tests="$root/tests/bin/Release/net48"
dotnet build -c Release -v q -nologo "$root/tests/hiddis.Tests.vbproj"
for folder in "$program" "$tests"; do gcc -shared -fPIC -O2 -o "$folder/libkernel32.so" "$root/stubs/kernel32.c"; done
export MONO_IOMAP=all PATH="$root/stubs:$PATH"
if [ -z "$DISPLAY" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  export DISPLAY=:97
  sleep 2
fi

if [ "$1" = "test" ]; then
  runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
  export HOME="$(mktemp -d)"
  cd "$HOME"
  exec mono "$runner" "$tests/hiddis.Tests.exe" -noshadow -noappdomain -parallel none
fi

# The program runs in run/: the drive letters of open disks, the server stand-in's setups/ and outbox.txt,
# and the shutdown.log of the ShutDown stand-in are there.
mkdir -p "$root/run/setups"
cd "$root/run"
port="${HIDDIS_PORT:-18090}"
mono "$tests/server.exe" "$port" "$root/run/setups" "$root/run/outbox.txt" &
server=$!
export HIDDIS_SERVER="http://127.0.0.1:$port"
mono "$program/hiddis.exe" "$@"
while pgrep -f "$program/hiddis.exe" >/dev/null; do sleep 1; done
kill $server
