#!/bin/bash
# SQL Server の代役(スタンドイン)の起動・停止。本物の SQL Server の代わりに、TDS サーバー
# (bin/SqlServer.exe、Mono で実行)が私設の PostgreSQL 15 クラスタ(<repo>/run/pgdata)を使って応答する。
#   service.sh start   初回はクラスタを作り(initdb)、データベースを作って database/*.sql を流す。
#                      PostgreSQL と TDS サーバーを裏で起動し、TDS のポートが応答するまで待つ。
#   service.sh stop    両方を止める。
#   service.sh status  動いているかを表示する(両方動いていれば終了コード 0)。
# ビルドはしない(dotnet build stubs/SqlServer/SqlServer.vbproj)。root で、端末なしで動く。
set -u

HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
REPO="$(cd "$HERE/../.." && pwd)"
CONF="$HERE/SqlServer.conf"
EXE="$HERE/bin/SqlServer.exe"
RUN="$REPO/run"
PGBIN=/usr/lib/postgresql/15/bin
PIDFILE="$RUN/SqlServer.pid"
LOG="$RUN/SqlServer.log"

conf() { sed -n "s/^[[:space:]]*$1[[:space:]]*=[[:space:]]*//p" "$CONF" | tail -n 1 | tr -d '\r' | sed 's/[[:space:]]*$//'; }
PORT="$(conf Port)"
PGPORT="$(conf PgPort)"
LISTEN="$(conf ListenAddress)"

# データフォルダー: <repo>/run/pgdata。postgres 利用者がそこまで辿れないとき(/root の下など)や
# ソケットのパスが長すぎるときは /var/tmp の下に置き、run/pgdata をそこへのリンクにする。
pgdata_dir() {
    if [ -e "$RUN/pgdata" ]; then
        readlink -f "$RUN/pgdata"
        return
    fi
    mkdir -p "$RUN"
    if runuser -u postgres -- test -x "$RUN" 2>/dev/null && [ ${#RUN} -lt 70 ]; then
        echo "$RUN/pgdata"
    else
        local alt="/var/tmp/bt4-sqlserver-$(printf '%s' "$REPO" | md5sum | cut -c1-12)"
        mkdir -p "$alt"
        chown postgres:postgres "$alt"
        chmod 755 "$alt"
        ln -sfn "$alt/pgdata" "$RUN/pgdata"
        echo "$alt/pgdata"
    fi
}

tds_pid() {
    [ -f "$PIDFILE" ] || return 1
    local pid
    pid="$(cat "$PIDFILE")"
    [ -n "$pid" ] && [ -r "/proc/$pid/cmdline" ] && tr '\0' ' ' < "/proc/$pid/cmdline" | grep -q 'SqlServer.exe' && echo "$pid"
}

port_open() { (exec 3<>"/dev/tcp/$LISTEN/$PORT") 2>/dev/null; }

pg_running() { [ -f "$PGDATA/postmaster.pid" ] && runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" status >/dev/null 2>&1; }

start() {
    if [ ! -f "$EXE" ]; then
        echo "SqlServer.exe is not built: dotnet build $HERE/SqlServer.vbproj" >&2
        exit 1
    fi
    if tds_pid >/dev/null; then
        echo "SQL Server stand-in already running on $LISTEN:$PORT"
        return 0
    fi
    mkdir -p "$RUN"
    PGDATA="$(pgdata_dir)"
    SOCK="$(dirname "$PGDATA")/pgsock"
    mkdir -p "$SOCK"
    chown postgres:postgres "$SOCK"
    if [ ! -s "$PGDATA/PG_VERSION" ]; then
        mkdir -p "$PGDATA"
        chown postgres:postgres "$PGDATA"
        chmod 700 "$PGDATA"
        if ! runuser -u postgres -- "$PGBIN/initdb" -D "$PGDATA" -U postgres -E UTF8 --locale=C --auth=trust >"$RUN/initdb.log" 2>&1; then
            cat "$RUN/initdb.log" >&2
            exit 1
        fi
        cat >>"$PGDATA/postgresql.conf" <<EOF
# SQL Server の代役用(service.sh が書いた)
listen_addresses = '127.0.0.1'
port = $PGPORT
unix_socket_directories = '$SOCK'
fsync = off
synchronous_commit = off
full_page_writes = off
max_connections = 200
EOF
    fi
    if ! pg_running; then
        touch "$RUN/postgresql.log"
        chown postgres:postgres "$RUN/postgresql.log" 2>/dev/null
        local pglog="$RUN/postgresql.log"
        runuser -u postgres -- test -w "$pglog" 2>/dev/null || pglog="$(dirname "$PGDATA")/postgresql.log"
        if ! runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" -l "$pglog" -w -t 60 start >/dev/null; then
            echo "PostgreSQL did not start; see $pglog" >&2
            tail -n 20 "$pglog" >&2
            exit 1
        fi
    fi
    # 初回: データベースを作り、database/*.sql を書き換えて流す
    if [ ! -f "$PGDATA/bt4-database.loaded" ]; then
        if ! MONO_IOMAP=all mono "$EXE" init "$CONF" --pghost "$SOCK" "$REPO/database" >"$RUN/SqlServer-init.log" 2>&1; then
            cat "$RUN/SqlServer-init.log" >&2
            echo "database creation failed (scripts in $REPO/database)" >&2
            exit 1
        fi
        if ls "$REPO"/database/*.sql >/dev/null 2>&1; then
            touch "$PGDATA/bt4-database.loaded"
        fi
    fi
    "$REPO/stubs/MedicalSystem/setup.sh" "$SOCK" "$PGPORT" >"$RUN/MedicalSystem.log" 2>&1 || { cat "$RUN/MedicalSystem.log" >&2; exit 1; }
    cd "$HERE" || exit 1
    MONO_IOMAP=all nohup mono "$EXE" serve "$CONF" --pghost "$SOCK" >>"$LOG" 2>&1 </dev/null &
    echo $! >"$PIDFILE"
    for _ in $(seq 1 120); do
        if port_open; then
            echo "SQL Server stand-in running on $LISTEN:$PORT"
            return 0
        fi
        if ! tds_pid >/dev/null; then break; fi
        sleep 0.5
    done
    echo "SQL Server stand-in did not start; see $LOG" >&2
    tail -n 20 "$LOG" >&2
    exit 1
}

stop() {
    local pid
    if pid="$(tds_pid)"; then
        kill "$pid" 2>/dev/null
        for _ in $(seq 1 20); do
            [ -d "/proc/$pid" ] || break
            sleep 0.25
        done
        [ -d "/proc/$pid" ] && kill -9 "$pid" 2>/dev/null
    fi
    rm -f "$PIDFILE"
    if [ -e "$RUN/pgdata" ]; then
        PGDATA="$(readlink -f "$RUN/pgdata")"
        if pg_running; then
            runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" -m fast -w stop >/dev/null
        fi
    fi
    echo "SQL Server stand-in stopped"
}

status() {
    local rc=0
    if tds_pid >/dev/null && port_open; then
        echo "TDS server: running (pid $(tds_pid), $LISTEN:$PORT)"
    else
        echo "TDS server: stopped"
        rc=3
    fi
    PGDATA="$(readlink -f "$RUN/pgdata" 2>/dev/null || echo "$RUN/pgdata")"
    if [ -e "$RUN/pgdata" ] && pg_running; then
        echo "PostgreSQL: running ($PGDATA)"
    else
        echo "PostgreSQL: stopped"
        rc=3
    fi
    return $rc
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    status) status; exit $? ;;
    *) echo "usage: $0 start|stop|status" >&2; exit 2 ;;
esac
