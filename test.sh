#!/bin/bash
# Builds every part and runs all tests under Mono, with an X display for the message boxes.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
NUGET="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
XUNIT="$NUGET/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"

dotnet build 001_DordeTo/tests/DordeTo.Tests.csproj -nologo -v q
dotnet build 002_gwxl2007/tests/gwxl2007.Tests.vbproj -nologo -v q

xvfb-run -a mono "$XUNIT" \
    001_DordeTo/tests/bin/Debug/net48/DordeTo.Tests.dll \
    002_gwxl2007/tests/bin/Debug/net48/gwxl2007.Tests.dll -xml /tmp/xunit-results.xml
python3 - <<'PY'
import xml.etree.ElementTree as ET
runs = ET.parse('/tmp/xunit-results.xml').getroot().findall('assembly')
print('%d passed, %d failed' % (sum(int(a.get('passed')) for a in runs), sum(int(a.get('failed')) + int(a.get('errors', 0)) for a in runs)))
PY
