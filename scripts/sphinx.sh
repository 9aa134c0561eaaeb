# sphinx.sh: Debian's sphinxsearch for the product search (ProdutosPrateleiraSphinx): builds one index per customer
# profile from db/sphinx/products.conf over the PostgreSQL cluster of services.sh, and runs searchd with its SphinxQL
# (MySQL protocol) listener on 127.0.0.1:$NETSTORE_SPHINX_PORT (9312).
# Source it after services.sh and start_postgres: start_searchd; stop_searchd (by its pid).
# `bash $NETSTORE_SPHINX_SCRIPT reindex` (used by the search test after it writes its products) rebuilds the indexes
# and restarts searchd; it reads NETSTORE_SPHINX_DIR and NETSTORE_PG_PORT from the environment.

_sphinx_root="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
NETSTORE_SPHINX_SCRIPT="$_sphinx_root/scripts/sphinx.sh"
export NETSTORE_SPHINX_SCRIPT
: "${NETSTORE_SPHINX_PORT:=9312}"
: "${NETSTORE_PG_PORT:=54329}"
: "${NETSTORE_LOJA_ID:=12}"

_sphinx_config() {
    local conf="$NETSTORE_SPHINX_DIR/sphinx.conf" profile
    cat > "$conf" <<CONF
searchd
{
    listen = 127.0.0.1:$NETSTORE_SPHINX_PORT:mysql41
    log = $NETSTORE_SPHINX_DIR/searchd.log
    query_log = $NETSTORE_SPHINX_DIR/query.log
    pid_file = $NETSTORE_SPHINX_DIR/searchd.pid
    binlog_path =
}
CONF
    for profile in $(PGPASSWORD=netstore psql -At -h 127.0.0.1 -p "$NETSTORE_PG_PORT" -U netstore -d netstore -c \
        "SELECT 0 UNION SELECT clienteperfilid FROM dbo.tb_clientes_perfis UNION SELECT clienteperfilid FROM dbo.tb_produtos_precos ORDER BY 1"); do
        sed -e "s/@PROFILE@/$profile/g" -e "s/@PG_PORT@/$NETSTORE_PG_PORT/g" -e "s/@LOJA@/$NETSTORE_LOJA_ID/g" \
            -e "s#@DATA@#$NETSTORE_SPHINX_DIR#g" "$_sphinx_root/db/sphinx/products.conf" >> "$conf"
    done
}

start_searchd() {
    [ -n "${NETSTORE_SPHINX_DIR:-}" ] || { NETSTORE_SPHINX_DIR="$(mktemp -d /tmp/netstore-sphinx.XXXXXX)"; export NETSTORE_SPHINX_DIR; }
    _sphinx_config
    indexer --config "$NETSTORE_SPHINX_DIR/sphinx.conf" --all >"$NETSTORE_SPHINX_DIR/indexer.log" 2>&1 \
        || { cat "$NETSTORE_SPHINX_DIR/indexer.log" >&2; return 1; }
    searchd --config "$NETSTORE_SPHINX_DIR/sphinx.conf" >"$NETSTORE_SPHINX_DIR/searchd.out" 2>&1 \
        || { cat "$NETSTORE_SPHINX_DIR/searchd.out" >&2; return 1; }
    local tries=100
    until (exec 3<>"/dev/tcp/127.0.0.1/$NETSTORE_SPHINX_PORT") 2>/dev/null; do
        tries=$((tries - 1)); [ "$tries" -gt 0 ] || { echo "sphinx.sh: searchd did not start" >&2; return 1; }; sleep 0.1
    done
}

stop_searchd() {
    [ -n "${NETSTORE_SPHINX_DIR:-}" ] && [ -f "$NETSTORE_SPHINX_DIR/searchd.pid" ] || return 0
    local pid; pid="$(cat "$NETSTORE_SPHINX_DIR/searchd.pid")"
    kill "$pid" 2>/dev/null
    while kill -0 "$pid" 2>/dev/null; do sleep 0.1; done
    rm -f "$NETSTORE_SPHINX_DIR/searchd.pid"
}

if [ "${BASH_SOURCE[0]}" = "$0" ] && [ "${1:-}" = reindex ]; then
    stop_searchd && start_searchd
fi
