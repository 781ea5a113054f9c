#!/usr/bin/env bash
# Starts the SQL Server stand-in (stubs/SqlServer, data in ./data) on 127.0.0.1:1433, then the
# program on the display in $DISPLAY (or on a new Xvfb display :99 when none is set). The
# stand-in is stopped when the program ends.
set -u
cd "$(dirname "$0")"
dotnet build src/FHERPSYS.vbproj -nologo -v q -clp:ErrorsOnly || exit 1
dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v q -clp:ErrorsOnly || exit 1
mkdir -p data
: > data/sqlserver.log
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 1433 "$PWD/data" >> data/sqlserver.log 2>&1 &
pids=$!
trap 'kill $pids 2>/dev/null' EXIT
until grep -q listening data/sqlserver.log; do
  kill -0 "$pids" 2>/dev/null || { cat data/sqlserver.log; exit 1; }
  sleep 0.2
done
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1920x1200x24 &
  pids="$pids $!"
  export DISPLAY=:99
  sleep 1
fi
export MONO_IOMAP=all FONTCONFIG_FILE="$PWD/fonts.conf"
mono src/bin/Debug/net48/FH_ERP_SYS.exe
