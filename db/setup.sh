#!/usr/bin/env bash
# Starts the local PostgreSQL and loads db/schema.sql into the database "menu" (role menu, password menu),
# as INI/初期設定.xml's Xmlオラクル names it.
set -e
cd "$(dirname "$0")"
ver=$(ls /usr/lib/postgresql | sort -n | tail -n 1)
pg_ctlcluster "$ver" main status >/dev/null || pg_ctlcluster "$ver" main start
runuser -u postgres -- psql -qtAc "SELECT 1 FROM pg_roles WHERE rolname = 'menu'" | grep -q 1 ||
    runuser -u postgres -- psql -qc "CREATE ROLE menu LOGIN PASSWORD 'menu'"
runuser -u postgres -- psql -qtAc "SELECT 1 FROM pg_database WHERE datname = 'menu'" | grep -q 1 ||
    runuser -u postgres -- createdb -O menu menu
PGPASSWORD=menu PGOPTIONS=--client-min-messages=warning psql -v ON_ERROR_STOP=1 -h localhost -U menu -d menu -q -f schema.sql
