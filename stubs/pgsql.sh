#!/usr/bin/env bash
# Stand-in for the company's SQL Server database: Debian's PostgreSQL on 127.0.0.1, loaded with
# db/schema.sql, the isnull function and the sample data. Running it again leaves a running,
# loaded server as it is.
set -e
here=$(cd "$(dirname "$0")" && pwd)
bin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
data=${WMS_PGDATA:-/tmp/wms-pgdata}
port=${WMS_PGPORT:-55432}
as_pg() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }
if ! "$bin/pg_isready" -q -h 127.0.0.1 -p "$port"; then
    if [ ! -f "$data/PG_VERSION" ]; then
        mkdir -p "$data"
        [ "$(id -u)" = 0 ] && chown postgres "$data"
        as_pg "$bin/initdb" -D "$data" -U postgres -A trust >/dev/null
    fi
    as_pg "$bin/pg_ctl" -D "$data" -l "$data/server.log" -o "-h 127.0.0.1 -p $port -k $data" -w start
fi
psql_wms() { psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p "$port" -U postgres "$@"; }
if [ -z "$(psql_wms -d postgres -tAc "select 1 from pg_database where datname='wms'")" ]; then
    psql_wms -d postgres -c "create database wms"
    psql_wms -d wms -f "$here/../db/schema.sql" -f "$here/isnull.sql" -f "$here/sample.sql"
fi
