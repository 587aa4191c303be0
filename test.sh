#!/bin/bash
# Installs what is missing, builds, starts Xvfb, the CUPS-PDF print queue and the SQL Server
# stand-in (a fresh database on port 14330), runs all tests and ends with "N passed, N failed".
cd "$(dirname "$0")"
. scripts/services.sh
install_missing || exit 1
build_all || exit 1
dotnet build tests/Tests.vbproj -c Release -o out/tests -nologo -v q || exit 1
if [ -z "$DISPLAY" ]; then
    Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    XVFB_PID=$!
    export DISPLAY=:97
    sleep 1
fi
start_print_queue
export SALARIOS_SQL_PORT=14330
rm -f out/tests.db
start_sql_server "$ROOT/out/tests.db" "$SALARIOS_SQL_PORT" || exit 1
trap 'stop_sql_server; [ -n "$XVFB_PID" ] && kill $XVFB_PID' EXIT
cd out/tests
RUNNER=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
mono "$RUNNER" Tests.dll -noshadow -appdomains denied -parallel none "$@" | tee ../tests.log
total=$(grep -oE 'Total: [0-9]+' ../tests.log | tail -1 | grep -oE '[0-9]+')
failed=$(grep -oE 'Failed: [0-9]+' ../tests.log | tail -1 | grep -oE '[0-9]+')
skipped=$(grep -oE 'Skipped: [0-9]+' ../tests.log | tail -1 | grep -oE '[0-9]+')
total=${total:-0}; failed=${failed:-0}; skipped=${skipped:-0}
passed=$((total - failed - skipped))
# No total read, or no test run: 0 passed, and the run fails.
[ "$total" = 0 ] && failed=1
echo "$passed passed, $failed failed"
[ "$failed" = 0 ] && [ "$total" -gt 0 ]
