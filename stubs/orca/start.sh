#!/usr/bin/env bash
# Stand-in for ORCA's database server: PostgreSQL 15 on 127.0.0.1, user and database orca, loaded with schema.sql and data.sql.
# Usage: start.sh [port (55432)] [data folder (/tmp/orca-pg-PORT)]. Running it again reloads the data.
set -e
port=${1:-55432}; data=${2:-/tmp/orca-pg-$port}; bin=/usr/lib/postgresql/15/bin; here=$(cd "$(dirname "$0")" && pwd)
as_pg() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }
if [ ! -f "$data/PG_VERSION" ]; then
  mkdir -p "$data"; [ "$(id -u)" = 0 ] && chown postgres "$data"
  as_pg "$bin/initdb" -D "$data" -U orca -A trust -E UTF8 --locale=C >/dev/null
fi
as_pg "$bin/pg_ctl" -D "$data" status >/dev/null 2>&1 ||
  as_pg "$bin/pg_ctl" -D "$data" -l "$data/server.log" -w -o "-c listen_addresses=127.0.0.1 -p $port -k $data" start >/dev/null
psql() { PGOPTIONS="-c client_min_messages=warning" "$bin/psql" -h 127.0.0.1 -p "$port" -U orca -v ON_ERROR_STOP=1 -qtA "$@"; }
[ -n "$(psql -d postgres -c "SELECT 1 FROM pg_database WHERE datname='orca'")" ] || psql -d postgres -c "CREATE DATABASE orca"
cat "$here/schema.sql" "$here/data.sql" | psql -d orca
echo "ORCA stand-in: 127.0.0.1 port $port, database orca, user orca"
