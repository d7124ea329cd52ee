#!/usr/bin/env bash
# Starts the program: MariaDB (started and loaded when needed), then NorlaVia.exe under Mono
# (under xvfb-run when there is no display). Arguments go to the program (\source\station\user\level).
set -euo pipefail
cd "$(dirname "$0")"
db/server.sh start
dotnet build src/NorlaVia.vbproj -nologo -v q -clp:ErrorsOnly
exe=src/bin/Debug/net48/NorlaVia.exe
if [ ! -f "$exe" ]; then
  echo "NorlaVia.exe is not built yet: T_Main is not in the build (see README, files left out)." >&2
  exit 1
fi
export MONO_IOMAP=all
# The program was written for Brazilian regional settings (dates dd/mm/yyyy, decimal comma).
export LANG=pt_BR.UTF-8
# The stand-in for the Windows calculator that the main toolbar starts (stubs/calc).
export PATH="$PWD/stubs/calc:$PATH"
if [ -n "${DISPLAY:-}" ]; then mono "$exe" "$@"; else xvfb-run -a mono "$exe" "$@"; fi
