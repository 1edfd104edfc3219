#!/bin/bash
# Builds every part and runs all tests under Mono, with an X display for the message boxes.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
NUGET="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
XUNIT="$NUGET/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"

mkdir -p stubs/GroupWise/bin
gcc -shared -fPIC -Wall -o stubs/GroupWise/bin/libgwstandin.so stubs/GroupWise/*.c
export LD_LIBRARY_PATH="$PWD/stubs/GroupWise/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
dotnet build 001_DordeTo/tests/DordeTo.Tests.csproj -nologo -v q
dotnet build 002_gwxl2007/tests/gwxl2007.Tests.vbproj -nologo -v q
dotnet build stubs/Servers/Servers.csproj -nologo -v q

# The stand-in servers, on free loopback ports, stopped when this script ends.
free_port() { python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])'; }
wait_port() { for _ in $(seq 100); do (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null && return; sleep 0.2; done; echo "no server on $1"; exit 1; }
SERVERS=stubs/Servers/bin/Debug/net10.0/Servers.dll
# Starts a server with its port option (the second argument) on a free port, kept in the variable
# named first.
PIDS=""
serve() { local port; port=$(free_port); printf -v "$1" %s "$port"; dotnet $SERVERS "$2" "$port" "${@:3}" & PIDS="$PIDS $!"; }
serve TEAMING_PORT --teaming-port --page-size 5
serve NO_LIBRARY_PORT --teaming-port --teaming-data 001_DordeTo/tests/teaming-no-library.json
DIMDIM_CERT=$(mktemp --suffix=.pem)
serve DIMDIM_PORT --dimdim-port --dimdim-cert $DIMDIM_CERT
# Teaming behind the iChain and NAM sign-in fronts, and over https with a certificate no one trusts.
serve ICHAIN_PORT --teaming-port --front ichain
serve NAM_PORT --teaming-port --front nam
export TEAMING_HTTPS_CERT=$(mktemp --suffix=.pem)
serve HTTPS_PORT --teaming-port --teaming-cert $TEAMING_HTTPS_CERT
trap 'kill $PIDS 2>/dev/null' EXIT
for port in $TEAMING_PORT $NO_LIBRARY_PORT $DIMDIM_PORT $ICHAIN_PORT $NAM_PORT $HTTPS_PORT; do wait_port $port; done
# Mono trusts the DimDim stand-in's certificate as it would a real server's.
cert-sync --user $DIMDIM_CERT > /dev/null
export DIMDIM_PORT
export TEAMING_URL=http://127.0.0.1:$TEAMING_PORT
export TEAMING_NO_LIBRARY_URL=http://127.0.0.1:$NO_LIBRARY_PORT
export TEAMING_ICHAIN_URL=http://127.0.0.1:$ICHAIN_PORT
export TEAMING_NAM_URL=http://127.0.0.1:$NAM_PORT
export TEAMING_HTTPS_URL=https://127.0.0.1:$HTTPS_PORT
# The stand-ins of wininet's cookie store and of the GroupWise client's accepted certificates.
export WININET_COOKIES=$(mktemp)
export GW_ACCEPTED_CERTS=$(mktemp -d)

xvfb-run -a mono "$XUNIT" \
    001_DordeTo/tests/bin/Debug/net48/DordeTo.Tests.dll \
    002_gwxl2007/tests/bin/Debug/net48/gwxl2007.Tests.dll -xml /tmp/xunit-results.xml
python3 - <<'PY'
import xml.etree.ElementTree as ET
runs = ET.parse('/tmp/xunit-results.xml').getroot().findall('assembly')
print('%d passed, %d failed' % (sum(int(a.get('passed')) for a in runs), sum(int(a.get('failed')) + int(a.get('errors', 0)) for a in runs)))
PY
