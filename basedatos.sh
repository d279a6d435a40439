#!/usr/bin/env bash
# Starts this machine's PostgreSQL and makes the program's role (rugby/rugby) and the database
# named in $1 (rugby by default), with the schema of src/rugby.sql, when they are missing.
set -eu
cd "$(dirname "$0")"
DB=${1:-rugby}
pg_ctlcluster 15 main start 2>/dev/null || true
su postgres -c "psql -tAc \"select 1 from pg_roles where rolname='rugby'\"" | grep -q 1 ||
    su postgres -c "psql -q -c \"create role rugby login password 'rugby'\""
if ! su postgres -c "psql -tAc \"select 1 from pg_database where datname='$DB'\"" | grep -q 1; then
    su postgres -c "createdb -O rugby $DB"
    PGPASSWORD=rugby psql -q -h localhost -U rugby -d "$DB" -f src/rugby.sql
fi
