#!/bin/bash
# Builds both programs and their tests, then runs every test under Mono on a virtual display.
# Prints the runner's totals as "N passed, N failed"; exits non-zero when a build or a test fails.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build 002_Killfile/tests -nologo -v q -clp:ErrorsOnly
dotnet build 001_TALDELIX/tests -nologo -v q -clp:ErrorsOnly
BIN=001_TALDELIX/tests/bin/Debug/net48
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  Xvfb $DISPLAY -screen 0 1280x1024x24 >/dev/null 2>&1 &
  XPID=$!
  sleep 2
  openbox >/dev/null 2>&1 &
  OPID=$!
  trap 'kill $OPID $XPID 2>/dev/null' EXIT
fi
sh stubs/seed-registry
export MONO_IOMAP=all PATH="$PWD/stubs/path:$PATH"
RESULT=$(mktemp --suffix=.xml)
# The design program's tests start as a user starts it, with no command line: AppTests.exe hosts the runner.
export XUNIT_CONSOLE=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export XUNIT_ARGS="$PWD/002_Killfile/tests/bin/Debug/net48/KillfileTests.dll $PWD/$BIN/AppTests.exe -noshadow -appdomains denied -xml $RESULT"
mono $BIN/AppTests.exe || true
python3 - "$RESULT" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().findall('assembly')
p = sum(int(x.get('passed')) for x in a); f = sum(int(x.get('failed')) + int(x.get('errors', 0)) for x in a)
print(f"{p} passed, {f} failed")
sys.exit(1 if f or not a else 0)
PY
