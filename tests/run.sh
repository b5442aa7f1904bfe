#!/bin/sh
# Builds the program and its tests and runs the tests under Mono, under Xvfb where there is no display, with the
# stand-in update server answering from the tests' folder.
set -e
cd "$(dirname "$0")"
dotnet build BatteryLife.Tests.vbproj
python3 ../stubs/update_server.py 8432 "${TMPDIR:-/tmp}/batterylife-test/upd.txt" &
trap 'kill $!' EXIT
if [ -z "$DISPLAY" ]; then set -- xvfb-run -a; fi
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
"$@" mono "$runner" bin/Debug/net48/BatteryLife.Tests.dll -notrait Process=Own
"$@" mono "$runner" bin/Debug/net48/BatteryLife.Tests.dll -trait Process=Own
