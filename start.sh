#!/usr/bin/env bash
# Builds Rugby XXI, makes its PostgreSQL database (src/rugby.sql) and its info.cfg when they are
# missing, brings up two Rugby device stand-ins (number 1, Rugby USB, on COM5; number 2, Rugby COM,
# on COM6) with the example records, and starts the program. Needs a display (DISPLAY, or run it
# under xvfb-run).
set -eu
cd "$(dirname "$0")"
DB=${RUGBY_DB:-rugby}
dotnet build src/Rugby.vbproj -nologo -v q -clp:ErrorsOnly
BIN=src/bin/Debug/net48

bash basedatos.sh "$DB"
# info.cfg points the program at this machine's database.
[ -f "$BIN/info.cfg" ] || printf 'tipoBD=PostgreSQL\nServidorBD=localhost\nnombreBD=%s\nusuarioBD=rugby\nclaveBD=rugby\n' "$DB" > "$BIN/info.cfg"

EQUIPO=$PWD/stubs/RugbyDevice
bash "$EQUIPO/dispositivo.sh" --build
cd "$BIN"
cp "$EQUIPO/registros-ejemplo.txt" COM5.txt
cp "$EQUIPO/registros-ejemplo.txt" COM6.txt
bash "$EQUIPO/dispositivo.sh" "$PWD/COM5" 1 USB COM5.txt & USB=$!
bash "$EQUIPO/dispositivo.sh" "$PWD/COM6" 2 COM COM6.txt & COM=$!
trap 'kill $USB $COM 2>/dev/null' EXIT
MONO_IOMAP=all LANG=es_ES.UTF-8 LD_PRELOAD=$EQUIPO/bin/ptyioctl.so mono Rugby.exe
