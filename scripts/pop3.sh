# Sourced by test.sh: a POP3 server for Common's Pop3Mail test (Debian's dovecot-pop3d).
# start_pop3 writes a minimal dovecot config of its own into a temp dir (127.0.0.1:110, pop3 only, plaintext
# log-on without SSL, one test user from a passwd-file) and starts `dovecot -c`; stop_pop3 stops that
# dovecot by the pid in its own base_dir. Test user: loja / senha-pop3.

POP3_DIR=""

start_pop3() {
    command -v dovecot >/dev/null || { echo "dovecot not installed (apt-get install dovecot-pop3d)" >&2; return 1; }
    POP3_DIR=$(mktemp -d /tmp/pop3.XXXXXX)
    chmod 755 "$POP3_DIR"
    mkdir -p "$POP3_DIR/run" "$POP3_DIR/mail"
    chown nobody:nogroup "$POP3_DIR/mail"
    echo "loja:{PLAIN}senha-pop3:65534:65534::$POP3_DIR/mail/loja" >"$POP3_DIR/users"
    chmod 644 "$POP3_DIR/users"
    cat >"$POP3_DIR/dovecot.conf" <<CONF
base_dir = $POP3_DIR/run
state_dir = $POP3_DIR/state
log_path = $POP3_DIR/dovecot.log
protocols = pop3
listen = 127.0.0.1
ssl = no
disable_plaintext_auth = no
auth_failure_delay = 0
stats_writer_socket_path =
auth_mechanisms = plain
mail_location = maildir:~/Maildir
passdb {
  driver = passwd-file
  args = scheme=PLAIN $POP3_DIR/users
}
userdb {
  driver = passwd-file
  args = $POP3_DIR/users
}
service pop3-login {
  inet_listener pop3 {
    address = 127.0.0.1
    port = 110
  }
  inet_listener pop3s {
    port = 0
  }
}
CONF
    dovecot -c "$POP3_DIR/dovecot.conf" || return 1
    for _ in $(seq 1 50); do
        # 127.0.0.1:110 listening (0A) in the kernel's table; a test connection would hold up dovecot's shutdown.
        grep -q " 0100007F:006E 00000000:0000 0A " /proc/net/tcp && return 0
        sleep 0.1
    done
    echo "dovecot did not open 127.0.0.1:110; see $POP3_DIR/dovecot.log" >&2
    return 1
}

stop_pop3() {
    [ -n "$POP3_DIR" ] || return 0
    local pidfile="$POP3_DIR/run/master.pid" pid
    if [ -f "$pidfile" ]; then
        pid=$(cat "$pidfile")
        kill "$pid" 2>/dev/null
        # Gone once it no longer runs; an exited master nobody has reaped yet shows as a zombie (state Z).
        for _ in $(seq 1 50); do
            kill -0 "$pid" 2>/dev/null && ! grep -q '^State:[[:space:]]*Z' "/proc/$pid/status" 2>/dev/null || break
            sleep 0.1
        done
    fi
    rm -rf "$POP3_DIR"
    POP3_DIR=""
}
