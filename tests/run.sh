#!/usr/bin/env bash
# Builds the program, the stubs and the tests, then runs the tests under Mono and Xvfb.
# MariaDB must be running with the database loaded (db/server.sh start does both).
# Extra arguments go to xunit.console (for example: -class NorlaVia.Tests.StartTests).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/NorlaVia.Tests.vbproj -nologo -v q -clp:ErrorsOnly
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
export MONO_IOMAP=all
# The program was written for Brazilian regional settings (dates dd/mm/yyyy, decimal comma).
export LANG=pt_BR.UTF-8
# The stand-in for the Windows calculator that the main toolbar starts (stubs/calc).
export PATH="$PWD/stubs/calc:$PATH"
# The runner goes next to the tests and runs them in its own domain: the program's folder is theirs,
# and no domain is unloaded at the end (a screen left open there made the unload hang). The whole
# run is bounded.
bin=tests/bin/Debug/net48
cp -n "$(dirname "$runner")"/xunit.console.exe* "$(dirname "$runner")"/xunit.runner.*.dll "$bin"/
timeout -k 30 30m xvfb-run -a -s "-screen 0 1280x1024x24" mono --debug "$bin/xunit.console.exe" "$bin/NorlaVia.Tests.dll" \
  -noshadow -parallel none -appdomains denied "$@"
