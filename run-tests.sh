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
RESULTS=$(mktemp -d)
MISSING=0
# The design program's tests start it as a user starts it, with no command line: AppTests.exe hosts the
# runner. Each test class gets a program of its own (one process each), as the jobs share its globals.
export XUNIT_CONSOLE=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
XUNIT_ARGS="$PWD/002_Killfile/tests/bin/Debug/net48/KillfileTests.dll -noshadow -xml $RESULTS/killfile.xml" mono $BIN/AppTests.exe || true
for c in $(grep -l "<Fact>" 001_TALDELIX/tests/*.vb | xargs sed -n 's/^Public Class \([A-Za-z]*\).*/\1/p'); do
  XUNIT_ARGS="$PWD/$BIN/AppTests.exe -noshadow -appdomains denied -class $c -xml $RESULTS/$c.xml" timeout 1200 mono $BIN/AppTests.exe || true
  [ -f $RESULTS/$c.xml ] || { echo "$c: no result"; MISSING=$((MISSING + 1)); }
done
MISSING=${MISSING:-0} python3 - $RESULTS/*.xml <<'PY'
import os, sys, xml.etree.ElementTree as ET
a = [x for f in sys.argv[1:] for x in ET.parse(f).getroot().findall('assembly')]
p = sum(int(x.get('passed')) for x in a); f = sum(int(x.get('failed')) + int(x.get('errors', 0)) for x in a) + int(os.environ['MISSING'])
print(f"{p} passed, {f} failed")
sys.exit(1 if f or not a else 0)
PY
