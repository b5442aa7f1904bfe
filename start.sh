#!/bin/sh
# Builds Battery Life and starts it on the stand-in battery in stubs/power_supply, under Xvfb where there is no display.
set -e
cd "$(dirname "$0")"
dotnet build src/BatteryLife.vbproj
export BATTERYLIFE_POWER_SUPPLY="$PWD/stubs/power_supply"
if [ -z "$DISPLAY" ]; then set -- xvfb-run -a; fi
exec "$@" mono src/bin/Debug/net48/BatteryLife.exe
