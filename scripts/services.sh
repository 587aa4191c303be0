#!/bin/bash
# Sourced by start.sh and test.sh: installs what is missing, builds, and starts the services that
# Salários needs (the SQL Server stand-in and the CUPS-PDF print queue).
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
export MONO_IOMAP=all LANG=pt_PT.UTF-8

install_missing() {
    local pkgs=""
    command -v mono >/dev/null || pkgs="$pkgs mono-devel"
    command -v Xvfb >/dev/null || pkgs="$pkgs xvfb"
    command -v cupsd >/dev/null || pkgs="$pkgs cups"
    [ -e /usr/lib/cups/backend/cups-pdf ] || pkgs="$pkgs printer-driver-cups-pdf"
    if [ -n "$pkgs" ]; then
        apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $pkgs >/dev/null
    fi
}

build_all() {
    dotnet build "$ROOT/src/Salários.vbproj" -c Release -o "$ROOT/out/app" -nologo -v q || return 1
    dotnet build "$ROOT/stubs/SqlServer/SqlServer.vbproj" -c Release -o "$ROOT/out/sqlserver" -nologo -v q || return 1
}

# The print queue is the printer's stand-in: CUPS with a PDF printer.
start_print_queue() {
    pgrep -x cupsd >/dev/null || cupsd
    for i in $(seq 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
    lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E
    lpadmin -d PDF
}

# start_sql_server DATA_FILE PORT: the SQL Server stand-in on this machine's loopback.
start_sql_server() {
    dotnet "$ROOT/out/sqlserver/SqlServer.dll" "$1" "$ROOT/src/Salários.sql" "$2" > "$ROOT/out/sqlserver.log" 2>&1 &
    SQL_SERVER_PID=$!
    for i in $(seq 50); do
        (exec 3<>/dev/tcp/127.0.0.1/"$2") 2>/dev/null && return 0
        sleep 0.2
    done
    echo "the SQL Server stand-in did not start: see out/sqlserver.log" >&2
    return 1
}

stop_sql_server() {
    [ -n "$SQL_SERVER_PID" ] && kill "$SQL_SERVER_PID" 2>/dev/null
}
