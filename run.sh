#!/usr/bin/env bash
# Store Reorder Updation: ./run.sh start | stop | test
#   start  installs what is missing, builds, starts PostgreSQL (own data folder), the FastCGI
#          Mono server and nginx on 127.0.0.1, and prints the sign-in address.
#   test   start, then the xunit tests against the served site, then stop.
#   stop   stops what start started.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$ROOT/.run
PGDATA=$RUN/pgdata
PGPORT=54329          # also in src/web.config (CASConnection)
SITE=127.0.0.1:8080   # also in tests (SITE_URL overrides it)
FCGI=127.0.0.1:9000
AS_PG=()
[ "$(id -u)" = 0 ] && AS_PG=(runuser -u postgres --)

pgbin() {
    ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1
}

install() {
    local missing=()
    for p in mono-devel mono-fastcgi-server4 nginx-light postgresql curl; do
        dpkg -s "$p" >/dev/null 2>&1 || missing+=("$p")
    done
    if [ ${#missing[@]} -gt 0 ]; then
        apt-get update -q
        DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${missing[@]}"
    fi
    npm ci --no-audit --no-fund --silent
}

build() {
    dotnet build src/App.vbproj -nologo -v:q
    mkdir -p src/jqueryui/js src/jqueryui/css/cupertino
    cp node_modules/jquery/dist/jquery.min.js node_modules/jquery-ui-dist/jquery-ui.min.js src/jqueryui/js/
    cp node_modules/jquery-ui-themes/themes/cupertino/jquery-ui.min.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
    cp -r node_modules/jquery-ui-themes/themes/cupertino/images src/jqueryui/css/cupertino/
}

database() {
    local bin
    bin=$(pgbin)
    mkdir -p "$RUN"
    if [ ! -f "$PGDATA/PG_VERSION" ]; then
        mkdir -p "$PGDATA"
        [ ${#AS_PG[@]} -gt 0 ] && chown postgres "$RUN" "$PGDATA"
        "${AS_PG[@]}" "$bin/initdb" -D "$PGDATA" -A trust -U postgres >/dev/null
    fi
    "${AS_PG[@]}" "$bin/pg_ctl" -D "$PGDATA" -l "$RUN/postgresql.log" -w start \
        -o "-p $PGPORT -k $RUN -c listen_addresses=127.0.0.1" >/dev/null
    local psql=(psql -h 127.0.0.1 -p "$PGPORT" -v ON_ERROR_STOP=1 -q)
    if [ -z "$("${psql[@]}" -U postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'pharmacy'")" ]; then
        "${psql[@]}" -U postgres -c "CREATE ROLE pharmacy LOGIN PASSWORD 'pharmacy'" -c "CREATE DATABASE pharmacy OWNER pharmacy"
        "${psql[@]}" -U pharmacy -d pharmacy -f db/schema.sql -f db/sample.sql
    fi
}

site() {
    local user=""
    [ "$(id -u)" = 0 ] && user="user www-data;"
    cat > "$RUN/nginx.conf" <<EOF
$user
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen $SITE;
        root $ROOT/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass $FCGI;
        }
    }
}
EOF
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:"$FCGI" \
        /logfile="$RUN/fastcgi.log" > "$RUN/fastcgi.out" 2>&1 &
    echo $! > "$RUN/fastcgi.pid"
    nginx -c "$RUN/nginx.conf"
    for _ in $(seq 60); do
        [ "$(curl -s -o /dev/null -w '%{http_code}' "http://$SITE/Login.aspx")" = 200 ] && return 0
        sleep 1
    done
    echo "The site did not answer at http://$SITE/Login.aspx" >&2
    return 1
}

start() {
    install
    build
    database
    site
    echo "Store Reorder Updation: open http://$SITE/Login.aspx and sign in with a store counter (sample: C01)"
}

stop() {
    [ -f "$RUN/nginx.pid" ] && nginx -c "$RUN/nginx.conf" -s stop 2>/dev/null || true
    [ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null || true
    rm -f "$RUN/fastcgi.pid"
    if [ -f "$PGDATA/postmaster.pid" ]; then
        "${AS_PG[@]}" "$(pgbin)/pg_ctl" -D "$PGDATA" -w stop >/dev/null || true
    fi
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        trap stop EXIT
        start
        dotnet test tests/App.Tests.vbproj -nologo
        ;;
    *) echo "usage: $0 start | stop | test" >&2; exit 2 ;;
esac
