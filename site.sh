#!/usr/bin/env bash
# The Employee Search page on this machine: PostgreSQL (standing in for Oracle), fastcgi-mono-server4 and nginx,
# all on 127.0.0.1.
#   bash site.sh start   installs what is missing, builds, starts the servers and prints the page's address
#   bash site.sh stop    stops them
#   bash site.sh test    builds and runs the tests, starting the servers and stopping them after
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=${RUN_DIR:-/tmp/employee-search}
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
PG_PORT=5433
URL="http://127.0.0.1:$PORT/FrontDesk/EmployeeSearch.aspx"

install() {
    if ! command -v fastcgi-mono-server4 nginx llvm-rc >/dev/null || ! ls /usr/lib/postgresql/*/bin/initdb >/dev/null 2>&1 \
        || [ ! -d /usr/share/javascript/jquery-datatables ] || [ ! -d /usr/share/javascript/jquery-ui-themes/base ]; then
        apt-get update -q
        DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-fastcgi-server4 nginx-light postgresql llvm \
            libjs-jquery libjs-jquery-ui libjs-jquery-ui-theme-base libjs-jquery-datatables
    fi
}

as_postgres() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }
pgbin() { ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1; }

start() {
    install
    dotnet build "$ROOT/src/App.vbproj" -nologo -v q
    stop
    mkdir -p "$RUN/pg" "$RUN/nginx"
    [ "$(id -u)" = 0 ] && chown postgres "$RUN" "$RUN/pg"
    [ -f "$RUN/pg/PG_VERSION" ] || as_postgres "$(pgbin)/initdb" -D "$RUN/pg" -A trust -U postgres >/dev/null
    as_postgres "$(pgbin)/pg_ctl" -D "$RUN/pg" -l "$RUN/pg.log" -w \
        -o "-c listen_addresses=127.0.0.1 -p $PG_PORT -k $RUN" start >/dev/null
    psql -h 127.0.0.1 -p $PG_PORT -U postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'hospital'" | grep -q 1 \
        || psql -h 127.0.0.1 -p $PG_PORT -U postgres -qc "CREATE DATABASE hospital"
    psql -h 127.0.0.1 -p $PG_PORT -U postgres -d hospital -q -v ON_ERROR_STOP=1 -f "$ROOT/db/schema.sql"

    nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:$FCGI_PORT \
        /logfile="$RUN/fastcgi.log" >"$RUN/fastcgi.out" 2>&1 &
    echo $! >"$RUN/fastcgi.pid"
    cat >"$RUN/nginx.conf" <<CONF
worker_processes 1;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events { worker_connections 64; }
http {
    include /etc/nginx/mime.types;
    access_log $RUN/nginx-access.log;
    client_body_temp_path $RUN/nginx/body;
    fastcgi_temp_path $RUN/nginx/fastcgi;
    proxy_temp_path $RUN/nginx/proxy;
    uwsgi_temp_path $RUN/nginx/uwsgi;
    scgi_temp_path $RUN/nginx/scgi;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT/src;
        location /javascript/ { alias /usr/share/javascript/; }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
        }
    }
}
CONF
    nginx -c "$RUN/nginx.conf" -g "daemon on;"
    for _ in $(seq 60); do
        curl -sf -o /dev/null "$URL" && break
        sleep 1
    done
    echo "$URL"
}

stop() {
    [ -f "$RUN/nginx.pid" ] && nginx -c "$RUN/nginx.conf" -s stop 2>/dev/null || true
    [ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null || true
    rm -f "$RUN/fastcgi.pid"
    [ -f "$RUN/pg/postmaster.pid" ] && as_postgres "$(pgbin)/pg_ctl" -D "$RUN/pg" -w stop >/dev/null || true
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        start
        trap stop EXIT
        PAGE_URL="$URL" dotnet test "$ROOT/tests/EmployeeSearch.Tests" -nologo
        ;;
    *) echo "usage: bash site.sh start|stop|test" >&2; exit 2 ;;
esac
