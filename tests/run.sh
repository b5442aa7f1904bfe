#!/bin/sh
# Builds the program and its tests and runs the tests under Mono, under Xvfb where there is no display.
set -e
cd "$(dirname "$0")"
dotnet build BatteryLife.Tests.vbproj
if [ -z "$DISPLAY" ]; then set -- xvfb-run -a; fi
exec "$@" mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" bin/Debug/net48/BatteryLife.Tests.dll
