#!/usr/bin/env bash
# ./app build | start | stop | test  -  builds, serves and tests the IP receipt entry page (see README).
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$(pwd)
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
RUN=/tmp/receipts-run
export MONO_IOMAP=all PGPASSWORD=receipts

build() {
    [ -d node_modules ] || npm install --no-audit --no-fund
    dotnet build src/App.vbproj -nologo -v:q
}

database() {
    [ -d /etc/postgresql/15/main ] || pg_createcluster 15 main
    pg_ctlcluster 15 main status >/dev/null || pg_ctlcluster 15 main start
    su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='receipts'\"" | grep -q 1 ||
        su postgres -c "psql -c \"CREATE ROLE receipts LOGIN PASSWORD 'receipts'\" -c 'CREATE DATABASE receipts OWNER receipts'"
    [ "$(psql -h 127.0.0.1 -U receipts -tAc "SELECT count(*) FROM pg_tables WHERE schemaname='public'" receipts)" != 0 ] ||
        psql -h 127.0.0.1 -U receipts -q -v ON_ERROR_STOP=1 -f db/schema.sql receipts
}

start() {
    database
    mkdir -p $RUN/log $RUN/tmp
    sed -e "s|RUN|$RUN|g" -e "s|WEB|$ROOT/web|g" -e "s|FCGI_PORT|$FCGI_PORT|g" -e "s|PORT|$PORT|g" host/nginx.conf > $RUN/nginx.conf
    nohup fastcgi-mono-server4 /applications=/:$ROOT/web /socket=tcp:127.0.0.1:$FCGI_PORT /logfile=$RUN/log/mono.log \
        > $RUN/log/mono.out 2>&1 &
    echo $! > $RUN/mono.pid
    nginx -c $RUN/nginx.conf
    for i in $(seq 60); do
        curl -sf -o /dev/null http://127.0.0.1:$PORT/IP/ErrorForm.aspx && break
        sleep 1
    done
    echo "Sign in: http://127.0.0.1:$PORT/stubs/SignIn.aspx?UserCode=U001&UserName=Cashier&HoCode=H01&IpCounter=C01"
}

stop() {
    [ -f $RUN/nginx.pid ] && nginx -c $RUN/nginx.conf -s stop || true
    [ -f $RUN/mono.pid ] && kill "$(cat $RUN/mono.pid)" 2>/dev/null || true
    rm -f $RUN/mono.pid
}

case "${1:-}" in
    build) build ;;
    start) build; start ;;
    stop) stop ;;
    test)
        build; stop; start
        dotnet build tests/Tests.vbproj -nologo -v:q
        mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe tests/bin/Tests.dll -noshadow ;;
    *) echo "usage: ./app build|start|stop|test"; exit 2 ;;
esac
