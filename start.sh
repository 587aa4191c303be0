#!/bin/bash
# Starts Salários with the SQL Server stand-in (data in data/Salários.db) and the CUPS-PDF print
# queue. It needs a display: run it from a desktop session, or under Xvfb with DISPLAY set.
set -e
cd "$(dirname "$0")"
if [ -z "$DISPLAY" ]; then
    echo "start.sh needs a display: set DISPLAY (for example: Xvfb :99 & export DISPLAY=:99)" >&2
    exit 1
fi
. scripts/services.sh
install_missing
build_all
start_print_queue
mkdir -p data
start_sql_server "$ROOT/data/Salários.db" 1433
trap stop_sql_server EXIT
cd out/app
mono Salários.exe
