#!/usr/bin/env bash
# Sets up the program's PostgreSQL database, and may be run again at any time: starts the
# local cluster when it is down, creates the role escola and the database when they are
# absent and applies schema.sql. Usage: db/setup.sh [database] (default escola; the tests
# use escola_testes).
set -euo pipefail
db=${1:-escola}
cd "$(dirname "$0")"
if ! pg_lsclusters -h | grep -q online; then
    # a server killed without shutdown leaves its socket lock behind, and a live process
    # of postgres that has since taken its pid keeps the new server from starting
    rm -f /var/run/postgresql/.s.PGSQL.*.lock
    service postgresql start
fi
como_postgres() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -tAc "$1"; }
[ -n "$(como_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'escola'")" ] ||
    como_postgres "CREATE ROLE escola LOGIN PASSWORD 'escola'"
[ -n "$(como_postgres "SELECT 1 FROM pg_database WHERE datname = '$db'")" ] ||
    como_postgres "CREATE DATABASE $db OWNER escola"
PGPASSWORD=escola PGOPTIONS="-c client_min_messages=warning" psql -q -v ON_ERROR_STOP=1 -h localhost -U escola -d "$db" -f schema.sql
