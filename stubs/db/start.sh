#!/bin/bash
# Stand-in for the company's database server: starts PostgreSQL on 127.0.0.1:55432 with its own
# data folder outside the repository, creates the database h1249mt, and loads the schema
# (src/H1249MT.sql) and a few operator and store master rows of company 1 (seed.sql).
set -e
here="$(cd "$(dirname "$0")" && pwd)"
PGDATA="${H1249MT_PGDATA:-/tmp/h1249mt-pgdata}"
PORT=55432
run() { if [ "$(id -u)" = 0 ]; then su postgres -c "$*"; else bash -c "$*"; fi; }
if [ ! -f "$PGDATA/PG_VERSION" ]; then
    mkdir -p "$PGDATA"
    [ "$(id -u)" = 0 ] && chown postgres "$PGDATA"
    run "initdb -D '$PGDATA' -A trust -U postgres -E UTF8 --locale=C.UTF-8 >/dev/null"
fi
if ! run "pg_ctl -D '$PGDATA' status >/dev/null"; then
    run "pg_ctl -D '$PGDATA' -w -l '$PGDATA/server.log' -o \"-h 127.0.0.1 -p $PORT -k /tmp\" start >/dev/null"
fi
psql="psql -h 127.0.0.1 -p $PORT -U postgres -v ON_ERROR_STOP=1 -q"
if [ -z "$($psql -tAc "SELECT 1 FROM pg_database WHERE datname = 'h1249mt'")" ]; then
    $psql -c "CREATE DATABASE h1249mt"
    $psql -d h1249mt -f "$here/../../src/H1249MT.sql" -f "$here/seed.sql"
fi
echo "PostgreSQL ready on 127.0.0.1:$PORT, database h1249mt"
