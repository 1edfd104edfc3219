#!/bin/bash
# Builds every part and runs all tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
NUGET="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
XUNIT="$NUGET/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"

dotnet build 001_DordeTo/tests/DordeTo.Tests.csproj -nologo -v q
mono "$XUNIT" 001_DordeTo/tests/bin/Debug/net48/DordeTo.Tests.dll
