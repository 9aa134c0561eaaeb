# services.sh: starts and stops the services behind the SQL Server stand-in (a stand-in for SQL Server used
# for development and tests, over PostgreSQL): a throwaway PostgreSQL cluster and stubs/SqlServerStandIn.
# Source it (bash), then: start_postgres; load_db; start_standin; ...; stop_services
# Settings (environment, with defaults):
#   NETSTORE_PG_PORT=54329  NETSTORE_TDS_PORT=14330  NETSTORE_PG_BIN=/usr/lib/postgresql/15/bin (or the newest found)
#   NETSTORE_DB_DIR=<repo>/db  NETSTORE_STANDIN_EXE=<repo>/stubs/SqlServerStandIn/bin/Debug/net48/SqlServerStandIn.exe
#   NETSTORE_STANDIN_ARGS (e.g. --verbose)  NETSTORE_STANDIN_LOG=<cluster folder>/standin.log (removed by stop_services)
# Sets NETSTORE_CONNECTION, the SqlClient connection string of the stand-in.
# Works as root (initdb and postgres run as user postgres through runuser) or as a normal user.
# Processes are stopped by the pids saved here, never by name.

_services_root="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
: "${NETSTORE_PG_PORT:=54329}"
: "${NETSTORE_TDS_PORT:=14330}"
: "${NETSTORE_DB_DIR:=$_services_root/db}"
: "${NETSTORE_STANDIN_EXE:=$_services_root/stubs/SqlServerStandIn/bin/Debug/net48/SqlServerStandIn.exe}"
if [ -z "${NETSTORE_PG_BIN:-}" ]; then
    NETSTORE_PG_BIN=/usr/lib/postgresql/15/bin
    [ -x "$NETSTORE_PG_BIN/initdb" ] || NETSTORE_PG_BIN="$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)"
fi
NETSTORE_CONNECTION="Data Source=127.0.0.1,$NETSTORE_TDS_PORT;Initial Catalog=netstore;User ID=netstore;Password=netstore;Encrypt=false;Pooling=true"
export NETSTORE_PG_PORT NETSTORE_TDS_PORT NETSTORE_CONNECTION

_as_pg() {
    # Runs a command as the cluster's owner: user postgres when we are root.
    if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi
}

_wait_port() {
    # _wait_port PORT SECONDS [PID]: waits until 127.0.0.1:PORT accepts connections.
    local port=$1 tries=$(( $2 * 10 )) pid=${3:-}
    while [ "$tries" -gt 0 ]; do
        if (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then return 0; fi
        if [ -n "$pid" ] && ! kill -0 "$pid" 2>/dev/null; then return 1; fi
        sleep 0.1
        tries=$((tries - 1))
    done
    return 1
}

start_postgres() {
    [ -x "$NETSTORE_PG_BIN/initdb" ] || { echo "services.sh: no PostgreSQL in $NETSTORE_PG_BIN (apt-get install postgresql)" >&2; return 1; }
    NETSTORE_PG_DIR="$(mktemp -d /tmp/netstore-pg.XXXXXX)"
    export NETSTORE_PG_DIR
    chmod 755 "$NETSTORE_PG_DIR"
    local pwfile="$NETSTORE_PG_DIR/pw"
    echo postgres > "$pwfile"
    if [ "$(id -u)" = 0 ]; then chown -R postgres: "$NETSTORE_PG_DIR"; fi
    _as_pg "$NETSTORE_PG_BIN/initdb" -D "$NETSTORE_PG_DIR/data" -U postgres --pwfile="$pwfile" -A scram-sha-256 \
        -E UTF8 --locale=C.UTF-8 --locale-provider=icu --icu-locale=pt-BR >"$NETSTORE_PG_DIR/initdb.log" 2>&1 \
        || { cat "$NETSTORE_PG_DIR/initdb.log" >&2; return 1; }
    _as_pg "$NETSTORE_PG_BIN/pg_ctl" -D "$NETSTORE_PG_DIR/data" -l "$NETSTORE_PG_DIR/postgres.log" -w -t 60 \
        -o "-c listen_addresses=127.0.0.1 -p $NETSTORE_PG_PORT -k $NETSTORE_PG_DIR -c fsync=off -c full_page_writes=off" start >/dev/null \
        || { cat "$NETSTORE_PG_DIR/postgres.log" >&2; return 1; }
    NETSTORE_PG_PID="$(head -1 "$NETSTORE_PG_DIR/data/postmaster.pid")"
    export NETSTORE_PG_PID
    PGPASSWORD=postgres "$NETSTORE_PG_BIN/psql" -q -h 127.0.0.1 -p "$NETSTORE_PG_PORT" -U postgres -d postgres -v ON_ERROR_STOP=1 <<'SQL' >/dev/null
CREATE ROLE netstore LOGIN PASSWORD 'netstore';
CREATE DATABASE netstore OWNER netstore ENCODING 'UTF8';
ALTER DATABASE netstore SET search_path = dbo, public;
\connect netstore
CREATE SCHEMA dbo AUTHORIZATION netstore;
-- T-SQL assigns 1/0 to bit columns (INSERT ... VALUES (1), SET flag = 0): let integer -> boolean be an
-- assignment cast in this throwaway database (needs the superuser, so it is done here, not in db/).
UPDATE pg_cast SET castcontext = 'a' WHERE castsource = 'integer'::regtype AND casttarget = 'boolean'::regtype;
SQL
}

load_db() {
    # Loads every db/*.sql in name order as user netstore, stopping at the first error.
    local f
    while IFS= read -r f; do
        PGPASSWORD=netstore "$NETSTORE_PG_BIN/psql" -q -h 127.0.0.1 -p "$NETSTORE_PG_PORT" -U netstore -d netstore \
            -v ON_ERROR_STOP=1 -f "$f" >/dev/null || { echo "services.sh: loading $f failed" >&2; return 1; }
    done < <(find "$NETSTORE_DB_DIR" -maxdepth 1 -name '*.sql' | LC_ALL=C sort)
}

start_standin() {
    [ -f "$NETSTORE_STANDIN_EXE" ] || { echo "services.sh: $NETSTORE_STANDIN_EXE not built (dotnet build)" >&2; return 1; }
    local log="${NETSTORE_STANDIN_LOG:-${NETSTORE_PG_DIR:-/tmp}/standin.log}"
    mono "$NETSTORE_STANDIN_EXE" --port "$NETSTORE_TDS_PORT" \
        --pg "Host=127.0.0.1;Port=$NETSTORE_PG_PORT;Database=netstore;Username=netstore;Password=netstore;Search Path=dbo,public;Enlist=false;Command Timeout=300" \
        ${NETSTORE_STANDIN_ARGS:-} >"$log" 2>&1 &
    NETSTORE_STANDIN_PID=$!
    export NETSTORE_STANDIN_PID NETSTORE_STANDIN_LOG="$log"
    _wait_port "$NETSTORE_TDS_PORT" 60 "$NETSTORE_STANDIN_PID" || { echo "services.sh: stand-in did not start" >&2; cat "$log" >&2; return 1; }
}

stop_services() {
    if [ -n "${NETSTORE_STANDIN_PID:-}" ]; then
        kill "$NETSTORE_STANDIN_PID" 2>/dev/null || true
        wait "$NETSTORE_STANDIN_PID" 2>/dev/null || true
        NETSTORE_STANDIN_PID=
    fi
    if [ -n "${NETSTORE_PG_DIR:-}" ] && [ -d "$NETSTORE_PG_DIR" ]; then
        if [ -n "${NETSTORE_PG_PID:-}" ] && kill -0 "$NETSTORE_PG_PID" 2>/dev/null; then
            _as_pg "$NETSTORE_PG_BIN/pg_ctl" -D "$NETSTORE_PG_DIR/data" -m fast -w -t 30 stop >/dev/null 2>&1 \
                || kill "$NETSTORE_PG_PID" 2>/dev/null || true
        fi
        rm -rf "$NETSTORE_PG_DIR"
        NETSTORE_PG_DIR=
        NETSTORE_PG_PID=
    fi
}
