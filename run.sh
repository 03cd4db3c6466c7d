#!/usr/bin/env bash
# Theatre Resource Assignments: bash run.sh install | build | start | stop | test
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$(pwd)

install() {
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete mono-fastcgi-server4 nginx postgresql chromium chromium-driver
    npm ci --no-audit --no-fund
}

build() {
    dotnet build src/App.vbproj
}

database() {
    pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
    su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'theatre'\"" | grep -q 1 ||
        su postgres -c "psql -c \"CREATE ROLE theatre LOGIN PASSWORD 'theatre'\""
    su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname = 'theatre'\"" | grep -q 1 ||
        su postgres -c "createdb -O theatre theatre"
    # The schema and seed are loaded into a new database; db/Theatre.sql loaded again resets it.
    PGPASSWORD=theatre psql -tAc "SELECT to_regclass('doctor') IS NOT NULL" -h 127.0.0.1 -U theatre -d theatre | grep -q t ||
        PGPASSWORD=theatre psql -q -h 127.0.0.1 -U theatre -d theatre -v ON_ERROR_STOP=1 -f db/Theatre.sql
}

stop() {
    [ -f /tmp/theatre-nginx.pid ] && nginx -p "$ROOT/" -c host/nginx.conf -s stop 2>/dev/null || true
    pkill -f 'fastcgi-mono-server4.exe' 2>/dev/null || true
    sleep 1
}

start() {
    database
    stop
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:9000 > /tmp/theatre-fastcgi.log 2>&1 &
    nginx -p "$ROOT/" -c host/nginx.conf
    for _ in $(seq 1 60); do
        curl -sf -o /dev/null http://127.0.0.1:8080/stubs/SignIn.signin && break
        sleep 1
    done
    echo "Theatre Resource Assignments: http://127.0.0.1:8080/Theatre/ResourcesAssignments.aspx?Tbslno=101"
    echo "Sign in (stand-in): any user code, e.g. U001, hospital code HO1"
}

test() {
    install
    build
    start
    dotnet test tests/Tests.vbproj
}

"${1:-start}"
