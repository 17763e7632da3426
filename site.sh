#!/usr/bin/env bash
# Builds, starts and tests the lab bill refund site: PostgreSQL, fastcgi-mono-server4 and nginx, all on 127.0.0.1.
#   ./site.sh start   build; create the database from db/schema.sql and db/sample.sql when missing; serve on PORT (8080)
#   ./site.sh stop    stop the servers that start started
#   ./site.sh test    build; a fresh test database from db/schema.sql; a copy of the site on TEST_PORT (8081); dotnet test; stop
# The database settings match the connection string in src/web.config.
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
PGPORT=${PGPORT:-5432}
PORT=${PORT:-8080} FCGI_PORT=${FCGI_PORT:-9000}
TEST_PORT=${TEST_PORT:-8081} TEST_FCGI_PORT=${TEST_FCGI_PORT:-9001}

db() { PGOPTIONS='-c client_min_messages=warning' PGHOST=127.0.0.1 PGPORT=$PGPORT PGUSER=labbilling PGPASSWORD=labbilling psql "$@"; }

database_up() {
    if ! pg_isready -q -h 127.0.0.1 -p "$PGPORT"; then
        read -r version cluster < <(pg_lsclusters -h | awk '{print $1, $2; exit}')
        pg_ctlcluster "$version" "$cluster" start
    fi
    su postgres -c "psql -p $PGPORT -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'labbilling'\"" | grep -q 1 ||
        su postgres -c "psql -p $PGPORT -qc \"CREATE ROLE labbilling LOGIN CREATEDB PASSWORD 'labbilling'\""
}

# create_database NAME FILE...: a new database NAME loaded from the files.
create_database() {
    local name=$1; shift
    db -d postgres -qc "DROP DATABASE IF EXISTS $name" -c "CREATE DATABASE $name"
    for file in "$@"; do db -d "$name" -q -v ON_ERROR_STOP=1 -f "$file"; done
}

build() {
    dotnet build "$top/src/App.vbproj" -nologo -v q
    dotnet build "$top/stubs/Login.vbproj" -nologo -v q
}

# serve ROOT PORT FCGI_PORT RUN: fastcgi-mono-server4 for the web root ROOT behind nginx on PORT, pid and log files in RUN.
serve() {
    local root=$1 port=$2 fcgi=$3 run=$4
    mkdir -p "$run"
    sed -e "s|@RUN@|$run|g" -e "s|@ROOT@|$root|g" -e "s|@PORT@|$port|g" -e "s|@FCGI_PORT@|$fcgi|g" "$top/host/nginx.conf" > "$run/nginx.conf"
    setsid fastcgi-mono-server4 /applications=/:"$root" /socket=tcp:127.0.0.1:"$fcgi" > "$run/fastcgi.log" 2>&1 < /dev/null &
    echo $! > "$run/fastcgi.pid"
    nginx -c "$run/nginx.conf" -p "$run"
    for _ in $(seq 120); do
        [ "$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$port/Login.aspx")" = 200 ] && return 0
        sleep 1
    done
    echo "the site did not answer on port $port; see $run" >&2
    return 1
}

# halt RUN: stop the servers whose pid files are in RUN.
halt() {
    local run=$1
    [ -f "$run/nginx.pid" ] && nginx -c "$run/nginx.conf" -p "$run" -s stop 2> /dev/null || true
    [ -f "$run/fastcgi.pid" ] && kill -- "-$(cat "$run/fastcgi.pid")" 2> /dev/null || true
    rm -f "$run/nginx.pid" "$run/fastcgi.pid"
}

case "${1:-}" in
start)
    build
    database_up
    db -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'labbilling'" | grep -q 1 ||
        create_database labbilling "$top/db/schema.sql" "$top/db/sample.sql"
    halt "$top/.run"
    serve "$top/src" "$PORT" "$FCGI_PORT" "$top/.run"
    echo "http://127.0.0.1:$PORT/Login.aspx"
    ;;
stop)
    halt "$top/.run"
    ;;
test)
    build
    database_up
    create_database labbilling_test "$top/db/schema.sql"
    run=$top/.run/test
    halt "$run"
    rm -rf "$run/site" && mkdir -p "$run/site"
    cp -r "$top/src/bin" "$top/src/Scripts" "$top/src/Images" "$top/src/PrecompiledApp.config" "$run/site/"
    sed 's/Database=labbilling;/Database=labbilling_test;/' "$top/src/web.config" > "$run/site/web.config"
    trap 'halt "$run"' EXIT
    serve "$run/site" "$TEST_PORT" "$TEST_FCGI_PORT" "$run"
    SITE_URL="http://127.0.0.1:$TEST_PORT/" dotnet test "$top/tests/Tests.vbproj" -nologo
    ;;
*)
    echo "usage: $0 start|stop|test" >&2
    exit 2
    ;;
esac
