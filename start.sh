#!/bin/sh
# Builds Battery Life and starts it on the stand-ins in stubs/: the battery in power_supply/, the update server
# (answering with stubs/upd.txt), the updater Update.exe and the mail server (keeping mail in stubs/mail/);
# under Xvfb where there is no display. mailserver.example must name 127.0.0.1 (README).
set -e
cd "$(dirname "$0")"
dotnet build src/BatteryLife.vbproj
npm install --prefix stubs --no-audit --no-fund
cert-sync --user stubs/mailserver.pem > /dev/null
python3 stubs/update_server.py 8431 stubs/upd.txt & servers=$!
node stubs/mail_server.js stubs/mail & servers="$servers $!"
trap 'kill $servers' EXIT
cd stubs
export BATTERYLIFE_POWER_SUPPLY="$PWD/power_supply" http_proxy=http://127.0.0.1:8431
if [ -z "$DISPLAY" ]; then set -- xvfb-run -a; fi
"$@" mono ../src/bin/Debug/net48/BatteryLife.exe
