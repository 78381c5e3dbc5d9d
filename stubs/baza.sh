#!/usr/bin/env bash
# Stand-in for the ERP's SQL Server: starts a PostgreSQL 15 cluster on this machine (port 5433, run as
# user postgres), creates the company database "optima" and loads optima.sql. Safe to run again.
set -eu
BIN=/usr/lib/postgresql/15/bin
DIR=${OPT2AMAVAT_PG:-/tmp/opt2amavat_pg}
PORT=5433
jako_postgres() { if [ "$(id -u)" = 0 ]; then su postgres -c "$1"; else sh -c "$1"; fi; }
mkdir -p "$DIR"
[ "$(id -u)" != 0 ] || chown postgres "$DIR"
[ -f "$DIR/data/PG_VERSION" ] || jako_postgres "$BIN/initdb -D $DIR/data -A trust -U postgres >/dev/null"
jako_postgres "$BIN/pg_ctl -D $DIR/data status >/dev/null" ||
  jako_postgres "$BIN/pg_ctl -D $DIR/data -o '-p $PORT -k $DIR' -l $DIR/log -w start >/dev/null"
psql="env PGOPTIONS=-cclient_min_messages=warning psql -h localhost -p $PORT -U postgres -v ON_ERROR_STOP=1 -q"
$psql -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'optima'" | grep -q 1 ||
  $psql -d postgres -c "CREATE DATABASE optima" -c "ALTER DATABASE optima SET search_path = dbo, public"
$psql -d optima -f "$(dirname "$0")/optima.sql"
echo "PostgreSQL stand-in ready: localhost:$PORT, database optima"
