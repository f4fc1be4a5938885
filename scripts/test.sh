#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Xvfb (with openbox) against a local MariaDB.
set -eu
cd "$(dirname "$0")/.."
bash scripts/db.sh
dotnet build tests/App.Tests/App.Tests.vbproj -nologo -v q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
result=$(mktemp)
status=0
# openbox makes the main window the active one, as on a desktop (focus and closing depend on it).
xvfb-run -a sh -c 'openbox >/dev/null 2>&1 & sleep 1; exec mono "$0" "$@"' "$runner" tests/App.Tests/bin/Debug/net48/App.Tests.dll -noappdomain -parallel none -xml "$result" "$@" || status=$?
python3 - "$result" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find('assembly')
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
PY
exit $status
