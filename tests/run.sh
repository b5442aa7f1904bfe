#!/bin/sh
# Builds the program and its tests and runs the tests under Mono, with the stand-in update and mail servers answering
# from the tests' folder (mailserver.example must name 127.0.0.1); where there is no display, under Xvfb with the
# window manager jwm (minimising needs one, and it has a tray).
# Each test runs in a process of its own: Mono sends the end of a program that exits through Application.Exit
# to the first window thread of the process, which a second program in the same process would not have.
set -e
if [ -z "$DISPLAY" ]; then exec xvfb-run -a sh -c 'jwm & exec sh "$0"' "$0"; fi
cd "$(dirname "$0")"
dotnet build BatteryLife.Tests.vbproj
npm install --prefix ../stubs --no-audit --no-fund
cert-sync --user ../stubs/mailserver.pem > /dev/null
folder="${TMPDIR:-/tmp}/batterylife-test"
python3 ../stubs/update_server.py 8432 "$folder/upd.txt" & servers=$!
node ../stubs/mail_server.js "$folder/mail" & servers="$servers $!"
trap 'kill $servers' EXIT
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
passed=0 failed=0
for test in $(grep -h -A1 '<Fact>' *.vb | grep -o 'Sub [A-Za-z]*' | cut -c5-); do
    if mono "$runner" bin/Debug/net48/BatteryLife.Tests.dll -method "*.$test" -nologo; then
        passed=$((passed + 1))
    else
        failed=$((failed + 1))
    fi
done
echo "$passed passed, $failed failed"
[ "$failed" = 0 ]
