#!/usr/bin/env bash
# The test command: builds the program, its tests and the pty shim, then runs the tests under
# mono with xunit's console runner, on $DISPLAY or under xvfb-run, and prints "N passed, N failed".
set -e
cd "$(dirname "$0")/.."
dotnet build -nologo -v q tests/LC2000Debugger.Tests.vbproj
mkdir -p stubs/bin
gcc -shared -fPIC -O2 -o stubs/bin/ptyshim.so stubs/ptyshim.c -ldl
RUNNER=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
export LD_PRELOAD=$PWD/stubs/bin/ptyshim.so HOME=$(mktemp -d)
[ -n "$DISPLAY" ] || XVFB="xvfb-run -a"
set +e
$XVFB mono "$RUNNER" tests/bin/Debug/net48/LC2000Debugger.Tests.dll -noshadow -xml "$HOME/results.xml"
CODE=$?
python3 - "$HOME/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
tests = ET.parse(sys.argv[1]).getroot().iter("test")
results = [t.get("result") for t in tests]
print(f"{results.count('Pass')} passed, {len(results) - results.count('Pass')} failed")
PY
[ $? = 0 ] || CODE=1
exit $CODE
