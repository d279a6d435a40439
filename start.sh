#!/usr/bin/env bash
# Builds Rugby XXI, makes its PostgreSQL database (src/rugby.sql) and its info.cfg when they are
# missing, and starts the program. Needs a display (DISPLAY, or run it under xvfb-run).
set -eu
cd "$(dirname "$0")"
DB=${RUGBY_DB:-rugby}
dotnet build src/Rugby.vbproj -nologo -v q
BIN=src/bin/Debug/net48

pg_ctlcluster 15 main start 2>/dev/null || true
su postgres -c "psql -tAc \"select 1 from pg_roles where rolname='rugby'\"" | grep -q 1 ||
    su postgres -c "psql -c \"create role rugby login password 'rugby'\""
if ! su postgres -c "psql -tAc \"select 1 from pg_database where datname='$DB'\"" | grep -q 1; then
    su postgres -c "createdb -O rugby $DB"
    PGPASSWORD=rugby psql -q -h localhost -U rugby -d "$DB" -f src/rugby.sql
fi
# info.cfg points the program at this machine's database.
[ -f "$BIN/info.cfg" ] || printf 'tipoBD=PostgreSQL\nServidorBD=localhost\nnombreBD=%s\nusuarioBD=rugby\nclaveBD=rugby\n' "$DB" > "$BIN/info.cfg"

cd "$BIN"
MONO_IOMAP=all LANG=es_ES.UTF-8 exec mono Rugby.exe
