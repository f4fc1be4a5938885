#!/usr/bin/env bash
# Builds and starts the program: MariaDB first, then the main window (under Xvfb when there is
# no display).
set -eu
cd "$(dirname "$0")/.."
bash scripts/db.sh
dotnet build src/App.vbproj -nologo -v q
if [ -n "${DISPLAY:-}" ]; then
  exec mono src/bin/Debug/net48/App.exe
else
  exec xvfb-run -a -s "-screen 0 1280x800x24" mono src/bin/Debug/net48/App.exe
fi
