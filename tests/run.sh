#!/usr/bin/env bash
# Builds keibawatch and its tests, and runs them on an Xvfb of their own with the NTP stand-ins up.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/tests/keibawatch.Tests.vbproj" -nologo -v q
Xvfb :97 -screen 0 1024x768x24 -nolisten tcp > /dev/null 2>&1 &
xvfb=$!
stop="kill $xvfb"
bash "$root/stubs/ntp-standins.sh" start && stop+="; bash '$root/stubs/ntp-standins.sh' stop"
trap "$stop" EXIT
sleep 1
cd "$root/tests/bin/Debug/net48"
# The tests' race times are minutes from now: a time zone where it is about noon keeps them in today.
export TZ=Etc/GMT$(printf %+d $((10#$(date -u +%H) - 12)))
DISPLAY=:97 LANG=ja_JP.UTF-8 FONTCONFIG_FILE="$root/stubs/fonts.conf" mono keibawatch.Tests.exe 2>&1 |
    grep -v -e '^ALSA lib' -e 'Gtk-WARNING' -e "fallback 'C' locale"
