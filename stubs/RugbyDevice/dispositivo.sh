#!/usr/bin/env bash
# Stand-in for a Rugby device on a serial port: a socat pty pair whose program side is linked as
# PUERTO (for example COM5 in the program's working folder) and whose other side the device
# stand-in (Dispositivo.vb) serves. The program opens PUERTO through ptyioctl.so (LD_PRELOAD).
# Usage: dispositivo.sh PUERTO NUMERO USB|COM REGISTROS      (runs until stopped)
#        dispositivo.sh --build                              (builds the stand-in and ptyioctl.so)
set -eu
AQUI=$(cd "$(dirname "$0")" && pwd)
if [ ! -f "$AQUI/bin/ptyioctl.so" ] || [ "${1:-}" = --build ]; then
    dotnet build "$AQUI/RugbyDevice.vbproj" -nologo -v q -clp:ErrorsOnly >&2
    gcc -shared -fPIC -O2 -o "$AQUI/bin/ptyioctl.so" "$AQUI/ptyioctl.c" -ldl
fi
[ "${1:-}" = --build ] && exit 0
PUERTO=$1
rm -f "$PUERTO" "$PUERTO.equipo"
socat pty,raw,echo=0,link="$PUERTO" pty,raw,echo=0,link="$PUERTO.equipo" &
SOCAT=$!
trap 'kill $SOCAT ${EQUIPO:-} 2>/dev/null' EXIT
trap 'exit 0' TERM INT
for _ in $(seq 50); do [ -e "$PUERTO.equipo" ] && break; sleep 0.1; done
mono "$AQUI/bin/Debug/net48/RugbyDevice.exe" "$PUERTO.equipo" "$2" "$3" "$4" &
EQUIPO=$!
wait $EQUIPO
