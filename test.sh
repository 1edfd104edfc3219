#!/bin/bash
# Builds every part and runs all tests under Mono, with an X display for the message boxes.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
NUGET="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
XUNIT="$NUGET/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"

mkdir -p stubs/GroupWise/bin
gcc -shared -fPIC -Wall -o stubs/GroupWise/bin/libgwstandin.so stubs/GroupWise/gwodm132.c stubs/GroupWise/kernel32.c
export LD_LIBRARY_PATH="$PWD/stubs/GroupWise/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
dotnet build 001_DordeTo/tests/DordeTo.Tests.csproj -nologo -v q
dotnet build 002_gwxl2007/tests/gwxl2007.Tests.vbproj -nologo -v q
dotnet build stubs/Servers/Servers.csproj -nologo -v q

# The stand-in servers, on free loopback ports, stopped when this script ends.
free_port() { python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])'; }
wait_port() { for _ in $(seq 100); do (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null && return; sleep 0.2; done; echo "no server on $1"; exit 1; }
SERVERS=stubs/Servers/bin/Debug/net10.0/Servers.dll
TEAMING_PORT=$(free_port)
dotnet $SERVERS --teaming-port $TEAMING_PORT --page-size 5 & PIDS="$!"
NO_LIBRARY_PORT=$(free_port)
dotnet $SERVERS --teaming-port $NO_LIBRARY_PORT --teaming-data 001_DordeTo/tests/teaming-no-library.json & PIDS="$PIDS $!"
DIMDIM_PORT=$(free_port)
DIMDIM_CERT=$(mktemp --suffix=.pem)
dotnet $SERVERS --dimdim-port $DIMDIM_PORT --dimdim-cert $DIMDIM_CERT & PIDS="$PIDS $!"
trap 'kill $PIDS 2>/dev/null' EXIT
wait_port $TEAMING_PORT; wait_port $NO_LIBRARY_PORT; wait_port $DIMDIM_PORT
# Mono trusts the DimDim stand-in's certificate as it would a real server's.
cert-sync --user $DIMDIM_CERT > /dev/null
export DIMDIM_PORT
export TEAMING_URL=http://127.0.0.1:$TEAMING_PORT
export TEAMING_NO_LIBRARY_URL=http://127.0.0.1:$NO_LIBRARY_PORT

xvfb-run -a mono "$XUNIT" \
    001_DordeTo/tests/bin/Debug/net48/DordeTo.Tests.dll \
    002_gwxl2007/tests/bin/Debug/net48/gwxl2007.Tests.dll -xml /tmp/xunit-results.xml
python3 - <<'PY'
import xml.etree.ElementTree as ET
runs = ET.parse('/tmp/xunit-results.xml').getroot().findall('assembly')
print('%d passed, %d failed' % (sum(int(a.get('passed')) for a in runs), sum(int(a.get('failed')) + int(a.get('errors', 0)) for a in runs)))
PY
