# Sourced by tests/run and run.sh: starts what the programs need on this machine.
#   start_db DIR PORT       a fresh PostgreSQL cluster in DIR on 127.0.0.1:PORT, database evrenia
#                           loaded from database/*.sql in name order
#   reset_db                the database evrenia anew from the loaded one
#   start_data_server PORT  the data API server stand-in (stubs/DataServer) on 127.0.0.1:PORT; it reads
#                           database/ for the columns' declared names and bit_ columns
#   start_xvfb              an X display on a free number (DISPLAY is set)
#   stop_services           stops all of them
ROOT=${ROOT:-$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)}
PGBIN=/usr/lib/postgresql/15/bin
PIDS=()

start_db() {
    local dir=$1 port=$2
    rm -rf "$dir"; mkdir -p "$dir"; chown postgres "$dir"
    runuser -u postgres -- "$PGBIN/initdb" -D "$dir/data" -U postgres --auth=trust -E UTF8 >"$dir/initdb.log" 2>&1 || { cat "$dir/initdb.log"; return 1; }
    runuser -u postgres -- "$PGBIN/pg_ctl" -D "$dir/data" -l "$dir/pg.log" -w \
        -o "-p $port -k $dir -c listen_addresses=127.0.0.1 -c fsync=off" start >/dev/null || { cat "$dir/pg.log"; return 1; }
    PG_DIR=$dir
    psql -h 127.0.0.1 -p "$port" -U postgres -q -c "CREATE DATABASE evrenia_seed" || return 1
    for f in "$ROOT"/database/*.sql; do
        PGOPTIONS="--client-min-messages=warning" psql -h 127.0.0.1 -p "$port" -U postgres -d evrenia_seed -q -v ON_ERROR_STOP=1 -f "$f" >/dev/null || { echo "failed loading $f"; return 1; }
    done
    reset_db
}

# evrenia anew from the loaded schema and seed rows
reset_db() {
    psql -h 127.0.0.1 -p "$PGPORT" -U postgres -q -c "DROP DATABASE IF EXISTS evrenia WITH (FORCE)" -c "CREATE DATABASE evrenia TEMPLATE evrenia_seed" || return 1
}

start_data_server() {
    local port=$1
    dotnet "$(find "$ROOT/stubs/DataServer/bin${BUILD_SLOT:+.$BUILD_SLOT}" -name DataServer.dll | head -1)" "$port" \
        "Host=127.0.0.1;Port=$PGPORT;Username=postgres;Database=evrenia;Pooling=false" "$ROOT/database" >"${LOGDIR:-/tmp}/dataserver.log" 2>&1 &
    PIDS+=($!)
    for _ in $(seq 1 100); do
        curl -s -o /dev/null -X POST --data '<call op="ping"><text/></call>' "http://127.0.0.1:$port/udb" && return 0
        sleep 0.2
    done
    echo "data server did not start"; cat "${LOGDIR:-/tmp}/dataserver.log"; return 1
}

start_xvfb() {
    # Xvfb picks a free display and writes its number to fd 3.
    local f; f=$(mktemp)
    # -noreset: the server does not reset when the last client (one test class's process) leaves, which
    # can refuse the next class's process while it runs ("Could not open display").
    Xvfb -displayfd 3 -screen 0 1600x1000x24 -nolisten tcp -noreset 3>"$f" >/dev/null 2>&1 &
    PIDS+=($!)
    for _ in $(seq 1 100); do [ -s "$f" ] && break; sleep 0.1; done
    export DISPLAY=":$(tr -d '\n' < "$f")"
    rm -f "$f"
}

stop_services() {
    for p in "${PIDS[@]}"; do kill "$p" 2>/dev/null; done
    [ -n "${PG_DIR:-}" ] && runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PG_DIR/data" -m immediate stop >/dev/null 2>&1
    PG_DIR=
}
