#!/usr/bin/env bash
# Builds and runs the Search Appointment page: MariaDB, and the site under Mono's ASP.NET
# (fastcgi-mono-server4 behind nginx), all on 127.0.0.1.
#   ./run.sh test    install, build, start, run the tests, stop; exits with the tests' status
#   ./run.sh start   install, build, start, and print the address to open
#   ./run.sh stop    stop what start started
set -u
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$ROOT/.run                       # run-time data: database files, logs, pid files
SITE_PORT=${SITE_PORT:-8088}         # nginx, the address to open
FASTCGI_PORT=${FASTCGI_PORT:-9088}   # Mono's FastCGI server, behind nginx
DB_PORT=$(sed -n 's/.*Port=\([0-9]*\).*/\1/p' src/web.config)
export SITE_URL=http://127.0.0.1:$SITE_PORT MONO_IOMAP=all

install() {
    local missing=()
    for tool in mono:mono-complete fastcgi-mono-server4:mono-fastcgi-server4 nginx:nginx-light mariadbd:mariadb-server llvm-rc:llvm; do
        command -v "${tool%%:*}" >/dev/null || [ -x "/usr/sbin/${tool%%:*}" ] || missing+=("${tool#*:}")
    done
    if [ ${#missing[@]} -gt 0 ]; then
        apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null || return 1
    fi
    (cd src && npm install --no-audit --no-fund --silent) &&
    dotnet build src/App.vbproj -nologo -v q &&
    dotnet build stubs/SignIn/SignIn.vbproj -nologo -v q
}

start() {
    mkdir -p "$RUN"
    if [ ! -d "$RUN/db" ]; then
        mariadb-install-db --user=root --datadir="$RUN/db" >"$RUN/db-install.log" 2>&1 || return 1
    fi
    mariadbd --user=root --datadir="$RUN/db" --socket="$RUN/db.sock" --port="$DB_PORT" \
        --bind-address=127.0.0.1 --pid-file="$RUN/db.pid" >"$RUN/db.log" 2>&1 &
    for _ in $(seq 60); do [ -S "$RUN/db.sock" ] && break; sleep 1; done
    mariadb --socket="$RUN/db.sock" -u root -e "CREATE DATABASE IF NOT EXISTS cas;
        CREATE USER IF NOT EXISTS 'cas'@'127.0.0.1' IDENTIFIED BY 'cas'; GRANT ALL ON cas.* TO 'cas'@'127.0.0.1';" &&
    mariadb --socket="$RUN/db.sock" -u root cas <db/schema.sql || return 1

    fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=tcp:127.0.0.1:$FASTCGI_PORT >"$RUN/fastcgi.log" 2>&1 &
    echo $! >"$RUN/fastcgi.pid"
    mkdir -p "$RUN/nginx"
    cat >"$RUN/nginx.conf" <<CONF
daemon off;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN/nginx; proxy_temp_path $RUN/nginx; fastcgi_temp_path $RUN/nginx;
    uwsgi_temp_path $RUN/nginx; scgi_temp_path $RUN/nginx;
    server {
        listen 127.0.0.1:$SITE_PORT;
        root $ROOT/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
    nginx -c "$RUN/nginx.conf" -e "$RUN/nginx-error.log" >"$RUN/nginx.log" 2>&1 &
    for _ in $(seq 120); do
        curl -sf -o /dev/null "$SITE_URL/ErrorForm.aspx" && return 0
        sleep 1
    done
    echo "the site did not answer at $SITE_URL" >&2
    return 1
}

stop() {
    for name in nginx fastcgi db; do
        [ -f "$RUN/$name.pid" ] && kill "$(cat "$RUN/$name.pid")" 2>/dev/null
        rm -f "$RUN/$name.pid"
    done
    sleep 1
}

case "${1:-}" in
    test)
        install && start || { stop; exit 1; }
        rm -rf tests/TestResults
        dotnet test tests/Tests.vbproj -nologo --logger "trx;LogFileName=results.trx"
        status=$?
        counters=$(grep -o '<Counters [^>]*>' tests/TestResults/results.trx 2>/dev/null)
        passed=$(echo "$counters" | sed -n 's/.* passed="\([0-9]*\)".*/\1/p')
        failed=$(echo "$counters" | sed -n 's/.* failed="\([0-9]*\)".*/\1/p')
        echo "${passed:-0} passed, ${failed:-0} failed"
        stop
        exit $status ;;
    start)
        install && start || { stop; exit 1; }
        echo "Open $SITE_URL/SignIn.ashx?UserCode=ADMIN&HoCode=H01" ;;
    stop)
        stop ;;
    *)
        echo "usage: $0 test|start|stop" >&2
        exit 2 ;;
esac
