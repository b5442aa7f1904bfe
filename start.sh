#!/bin/sh
# Builds Battery Life and starts it on the stand-ins in stubs/: the battery in power_supply/, the update server
# (answering with stubs/upd.txt) and the updater Update.exe; under Xvfb where there is no display.
set -e
cd "$(dirname "$0")"
dotnet build src/BatteryLife.vbproj
python3 stubs/update_server.py 8431 stubs/upd.txt &
trap 'kill $!' EXIT
cd stubs
export BATTERYLIFE_POWER_SUPPLY="$PWD/power_supply" http_proxy=http://127.0.0.1:8431
if [ -z "$DISPLAY" ]; then set -- xvfb-run -a; fi
"$@" mono ../src/bin/Debug/net48/BatteryLife.exe
