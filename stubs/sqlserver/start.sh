#!/bin/bash
# SQL Server stand-in (not the real server): starts PostgreSQL 15 and the TDS listener that hands the
# program's statements to it. Run as root, on a fresh machine or a running one.
#   stubs/sqlserver/start.sh            start what is not running yet (a second run changes nothing)
#   stubs/sqlserver/start.sh --reset    drop the database and make it again from db/schema.sql (and the
#                                       stand-in's tsql.sql); the listener keeps running
#   stubs/sqlserver/start.sh --restart  stop the listener, build it again and start it
# Settings come from src/App.config, appSettings servidor (127.0.0.1,PORT), aisdb, aisuser, aispass.
# PostgreSQL listens on 127.0.0.1 at the stand-in's port + 40000 (54330; PGPORT overrides). Its data, the logs and the built listener are kept in
# .pgdata at the top of the repository, which git ignores.
set -euo pipefail
HERE=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
ROOT=$(cd "$HERE/../.." && pwd)
DATA=$ROOT/.pgdata
PGBIN=/usr/lib/postgresql/15/bin
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1 HOME=${HOME:-/root}

setting() {  # setting KEY DEFAULT: the value of <add key="KEY" value="..."/> in src/App.config
    local v=""
    if [ -f "$ROOT/src/App.config" ]; then
        v=$(sed -n "s/.*key=\"$1\"[^>]*value=\"\([^\"]*\)\".*/\1/p" "$ROOT/src/App.config" | head -n 1)
    fi
    echo "${v:-$2}"
}
SERVER=$(setting servidor "127.0.0.1,14330")
PORT=${SERVER##*,}
[ "$PORT" = "$SERVER" ] && PORT=1433
PGPORT=${PGPORT:-$((PORT + 40000))}
DB=$(setting aisdb ais)
DBUSER=$(setting aisuser sa)
DBPASS=$(setting aispass sa2026)

mkdir -p "$DATA"
LOG=$DATA/start.log
log() { echo "$(date '+%F %T') $*" | tee -a "$LOG"; }

# PostgreSQL's data folder must be reachable by the postgres user.
PGDATA_DIR=$DATA/db
if ! runuser -u postgres -- test -x "$DATA"; then
    PGDATA_DIR=/var/lib/postgresql/sqlserver-standin-$PGPORT
fi
psql_pg() { runuser -u postgres -- "$PGBIN/psql" -X -q -h /tmp -p "$PGPORT" -v ON_ERROR_STOP=1 "$@"; }
port_open() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

if [ ! -f "$PGDATA_DIR/PG_VERSION" ]; then
    log "initdb $PGDATA_DIR"
    mkdir -p "$PGDATA_DIR"
    chown postgres:postgres "$PGDATA_DIR"
    chmod 700 "$PGDATA_DIR"
    runuser -u postgres -- "$PGBIN/initdb" -D "$PGDATA_DIR" -U postgres -E UTF8 --locale=C.UTF-8 \
        --locale-provider=icu --icu-locale=und --auth-local=peer --auth-host=scram-sha-256 >> "$LOG"
    printf "listen_addresses = '127.0.0.1'\nport = %s\nunix_socket_directories = '/tmp'\n" "$PGPORT" \
        >> "$PGDATA_DIR/postgresql.conf"
fi
if ! runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA_DIR" status > /dev/null 2>&1; then
    log "starting PostgreSQL on 127.0.0.1:$PGPORT"
    runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA_DIR" -l "$PGDATA_DIR/server.log" -w -t 60 start >> "$LOG" ||
        { log "PostgreSQL did not start (see $PGDATA_DIR/server.log)"; exit 1; }
fi

psql_pg -d postgres -v u="$DBUSER" -v p="$DBPASS" <<'SQL'
SELECT format('CREATE ROLE %I', :'u') WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = :'u') \gexec
ALTER ROLE :"u" LOGIN SUPERUSER PASSWORD :'p';
SQL

if [ "${1:-}" = "--reset" ]; then
    log "dropping database $DB"
    psql_pg -d postgres -v d="$DB" <<< 'DROP DATABASE IF EXISTS :"d" WITH (FORCE)'
fi
if [ -z "$(psql_pg -d postgres -tA -v d="$DB" <<< "SELECT 1 FROM pg_database WHERE datname = :'d'")" ]; then
    log "creating database $DB from db/schema.sql"
    psql_pg -d postgres -v d="$DB" -v u="$DBUSER" <<< 'CREATE DATABASE :"d" OWNER :"u"'
    if ! { psql_pg -d "$DB" -1 < "$HERE/tsql.sql" && psql_pg -d "$DB" -1 < "$ROOT/db/schema.sql"; } >> "$LOG" 2>&1; then
        log "loading the schema failed (see $LOG)"
        psql_pg -d postgres -v d="$DB" <<< 'DROP DATABASE :"d" WITH (FORCE)'
        exit 1
    fi
fi

if [ "${1:-}" = "--restart" ] && [ -f "$DATA/listener.pid" ]; then
    log "stopping the listener"
    kill "$(cat "$DATA/listener.pid")" 2> /dev/null || true
    for _ in $(seq 50); do port_open "$PORT" || break; sleep 0.2; done
fi
if ! port_open "$PORT"; then
    log "building the listener"
    dotnet build "$HERE/SqlServerStandIn.vbproj" -c Release --artifacts-path "$DATA/build" -v q >> "$LOG" ||
        { log "building the listener failed (see $LOG)"; exit 1; }
    log "starting the listener on 127.0.0.1:$PORT"
    setsid nohup dotnet "$DATA/build/bin/SqlServerStandIn/release/SqlServerStandIn.dll" port="$PORT" \
        pgport="$PGPORT" database="$DB" schema="$ROOT/db/schema.sql" > "$DATA/listener.log" 2>&1 < /dev/null &
    echo $! > "$DATA/listener.pid"
    for _ in $(seq 300); do port_open "$PORT" && break; sleep 0.2; done
    port_open "$PORT" || { log "the listener did not start (see $DATA/listener.log)"; exit 1; }
fi
log "SQL Server stand-in ready on 127.0.0.1,$PORT (database $DB)"
