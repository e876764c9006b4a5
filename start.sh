#!/usr/bin/env bash
# Starts keibawatch on $DISPLAY in FOLDER, the working folder that stubs/data-program.sh wrote:
# builds it, gives it the settings for this machine (stubs/keibawatch.config) if it has none yet,
# and runs the NTP stand-ins while it runs. Usage: bash start.sh FOLDER
set -eu
root=$(cd "$(dirname "$0")" && pwd)
out=$root/src/bin/Debug/net48
dotnet build "$root/src/keibawatch.vbproj" -nologo -v q
[ -f "$out/keibawatch.config" ] || sed "s|EXEDIR|$out|" "$root/stubs/keibawatch.config" > "$out/keibawatch.config"
bash "$root/stubs/ntp-standins.sh" start && trap "bash '$root/stubs/ntp-standins.sh' stop" EXIT
cd "$1"
LANG=ja_JP.UTF-8 FONTCONFIG_FILE="$root/stubs/fonts.conf" mono "$out/keibawatch.exe"
