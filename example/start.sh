#!/usr/bin/env bash
# Starts the example store on 127.0.0.1: PostgreSQL with db/ and the sample products, the SQL Server stand-in,
# Debian's mono-fastcgi-server4 serving example/ and Debian's nginx in front of it. Prints the URL and stops
# what it started (by pid) when interrupted.
set -u
cd "$(dirname "$0")/.."
root="$(pwd)"
: "${EXAMPLE_PORT:=8080}"
: "${EXAMPLE_FASTCGI_PORT:=9000}"
export MONO_IOMAP=all
dotnet build ValvadexNetstore.slnx -nologo -v q >example/build.log 2>&1 || { grep -E "error" example/build.log | sort -u; exit 1; }

source scripts/services.sh
work="$(mktemp -d /tmp/netstore-example.XXXXXX)"
fastcgi_pid= nginx_pid=
stop_example() {
    [ -n "$nginx_pid" ] && kill "$nginx_pid" 2>/dev/null
    [ -n "$fastcgi_pid" ] && kill "$fastcgi_pid" 2>/dev/null
    stop_services
    rm -rf "$work"
}
trap stop_example EXIT
trap 'exit 0' INT TERM

start_postgres && load_db || exit 1
PGPASSWORD=netstore "$NETSTORE_PG_BIN/psql" -q -h 127.0.0.1 -p "$NETSTORE_PG_PORT" -U netstore -d netstore \
    -v ON_ERROR_STOP=1 -f example/sample.sql >/dev/null || exit 1
start_standin || exit 1
sed "s/127\.0\.0\.1,[0-9]*;/127.0.0.1,$NETSTORE_TDS_PORT;/" example/Web.config > "$work/Web.config.new"
cmp -s "$work/Web.config.new" example/Web.config || cp "$work/Web.config.new" example/Web.config

fastcgi-mono-server4 /applications=/:"$root/example" /socket=tcp:127.0.0.1:$EXAMPLE_FASTCGI_PORT \
    >"$work/fastcgi.log" 2>&1 &
fastcgi_pid=$!
cat > "$work/nginx.conf" <<CONF
daemon off;
pid $work/nginx.pid;
error_log $work/nginx-error.log;
events { }
http {
    access_log $work/nginx-access.log;
    client_body_temp_path $work; proxy_temp_path $work; fastcgi_temp_path $work; uwsgi_temp_path $work; scgi_temp_path $work;
    server {
        listen 127.0.0.1:$EXAMPLE_PORT;
        location / {
            index Default.aspx;
            root $root/example;
            include /etc/nginx/fastcgi_params;
            fastcgi_index Default.aspx;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$EXAMPLE_FASTCGI_PORT;
        }
    }
}
CONF
nginx -c "$work/nginx.conf" &
nginx_pid=$!
_wait_port "$EXAMPLE_PORT" 30 "$nginx_pid" || { cat "$work/nginx-error.log"; exit 1; }
echo "Example store: http://127.0.0.1:$EXAMPLE_PORT/Default.aspx  (Ctrl+C stops it)"
wait "$nginx_pid"
