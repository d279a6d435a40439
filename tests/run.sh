#!/usr/bin/env bash
# Builds the program and its tests and runs them under Mono and Xvfb, with the xunit console
# runner copied beside the tests so that the program finds its info.cfg there.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/Rugby.Tests/Rugby.Tests.vbproj -nologo -v q -clp:ErrorsOnly
bash stubs/RugbyDevice/dispositivo.sh --build
export LD_PRELOAD=$PWD/stubs/RugbyDevice/bin/ptyioctl.so
OUT=tests/Rugby.Tests/bin/Debug/net48
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* "$OUT"/
cd "$OUT"
MONO_IOMAP=all LANG=es_ES.UTF-8 xvfb-run -a -s "-screen 0 1280x800x24" mono xunit.console.exe Rugby.Tests.dll -noshadow "$@"
