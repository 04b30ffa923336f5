#!/bin/sh
# Stand-in for the suite's Oracle server: a local PostgreSQL 15 cluster on 127.0.0.1:5432.
# Starts the cluster (as the postgres user, since initdb refuses root), then creates the
# database mt0891 anew with the schema (src/schema.sql) and the sample rows (stubs/sample.sql).
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
BIN=/usr/lib/postgresql/15/bin
DATA=/var/tmp/mt0891-pgdata
if [ ! -f "$DATA/PG_VERSION" ]; then
    mkdir -p "$DATA" && chown postgres "$DATA"
    runuser -u postgres -- "$BIN/initdb" -D "$DATA" -E UTF8 --locale=C.UTF-8 -A trust >/dev/null
fi
if ! pg_isready -q -h 127.0.0.1 -p 5432; then
    # lock files left by an earlier machine's run may name a live process of this one
    rm -f "$DATA/postmaster.pid" /tmp/.s.PGSQL.5432.lock
    runuser -u postgres -- "$BIN/pg_ctl" -D "$DATA" -l "$DATA/server.log" -w \
        -o "-c listen_addresses=127.0.0.1 -c port=5432 -k /tmp" start >/dev/null
fi
PSQL="psql -h 127.0.0.1 -U postgres -q -v ON_ERROR_STOP=1"
$PSQL -c "drop database if exists mt0891" -c "drop role if exists mt0891" \
      -c "create role mt0891 login password 'mt0891'" -c "create database mt0891 owner mt0891"
cat "$ROOT/src/schema.sql" "$ROOT/stubs/sample.sql" | psql -h 127.0.0.1 -U mt0891 -d mt0891 -q -v ON_ERROR_STOP=1 >/dev/null
echo "PostgreSQL stand-in ready: database mt0891 on 127.0.0.1:5432"
