#!/usr/bin/env bash
# Builds Rugby XXI, makes its PostgreSQL database (src/rugby.sql) and its info.cfg when they are
# missing, and starts the program. Needs a display (DISPLAY, or run it under xvfb-run).
set -eu
cd "$(dirname "$0")"
DB=${RUGBY_DB:-rugby}
dotnet build src/Rugby.vbproj -nologo -v q -clp:ErrorsOnly
BIN=src/bin/Debug/net48

bash basedatos.sh "$DB"
# info.cfg points the program at this machine's database.
[ -f "$BIN/info.cfg" ] || printf 'tipoBD=PostgreSQL\nServidorBD=localhost\nnombreBD=%s\nusuarioBD=rugby\nclaveBD=rugby\n' "$DB" > "$BIN/info.cfg"

cd "$BIN"
MONO_IOMAP=all LANG=es_ES.UTF-8 exec mono Rugby.exe
