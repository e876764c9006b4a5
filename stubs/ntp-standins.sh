#!/usr/bin/env bash
# Starts or stops the clock-sync stand-ins on 127.0.0.1: chrony as the NTP server (port 12300)
# and the HTTP time page cgi-bin/ntp (port 12380), as stubs/keibawatch.config points at them.
# Usage: ntp-standins.sh start|stop. start fails when they already run.
set -u
here=$(cd "$(dirname "$0")" && pwd)
run=/tmp/keibawatch-ntp
case "$1" in
start)
    [ -f $run/http.run ] && kill -0 "$(cat $run/http.run)" 2>/dev/null && exit 1
    mkdir -p $run
    chronyd -x -d -u root -f "$here/chrony.conf" > $run/chronyd.log 2>&1 &
    echo $! > $run/chronyd.run
    (cd "$here" && exec python3 -m http.server --cgi --bind 127.0.0.1 12380) > $run/http.log 2>&1 &
    echo $! > $run/http.run
    for _ in $(seq 50); do
        (exec 3<>/dev/tcp/127.0.0.1/12380) 2>/dev/null && exit 0
        sleep 0.1
    done
    exit 1
    ;;
stop)
    kill $(cat $run/*.run 2>/dev/null) 2>/dev/null
    rm -f $run/*.run
    ;;
esac
