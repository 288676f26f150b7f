#!/bin/bash
# Builds everything (Leto.sln) and runs the tests under Mono, on a virtual display.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build Leto.sln -nologo -v q -clp:NoSummary\;ErrorsOnly
pkgs=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$pkgs/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
out=tests/LetoTests/bin/Debug/net48
export MONO_IOMAP=all
# a fresh user folder (Documents) for each run: a new installation in its demo days
export HOME=$(mktemp -d)
# and a temp folder of its own: the program keeps fixed names there (temp.leto while saving), which
# another test run on the same machine would otherwise overwrite under this one
export TMPDIR=$(mktemp -d)
set +e
xvfb-run -a -s "-screen 0 1920x1200x24" mono "$runner" "$out/LetoTests.dll" -noshadow -parallel none -xml "$out/results.xml"
rc=$?
set -e
python3 - "$out/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().find("assembly")
    print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
except Exception as e:
    print("0 passed, 1 failed"); sys.exit(1)
PY
exit $rc
