#!/bin/sh
# Starts ConectorZ under Mono on this machine's X display, with the support server stand-in running
# and stubs/ first on PATH. Its arguments go to the program (e.g. -a:Pedro).
set -e
D=$(cd "$(dirname "$0")" && pwd)
grep -q desarrollo.pelmenex.example /etc/hosts || echo "127.0.0.1 desarrollo.pelmenex.example" >> /etc/hosts
dotnet build -v q "$D/src"
dotnet build -v q "$D/stubs/ServidorSoporte"
mono "$D/stubs/ServidorSoporte/bin/Debug/net48/ServidorSoporte.exe" &
SERVIDOR=$!
trap 'kill $SERVIDOR' EXIT INT TERM
PATH="$D/stubs:$PATH" LD_LIBRARY_PATH="$D/stubs" mono "$D/src/bin/Debug/net48/ConectorZ.exe" "$@"
