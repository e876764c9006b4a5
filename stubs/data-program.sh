#!/usr/bin/env bash
# Stand-in for the separate data program (not ours) that writes keibawatch's race data.
# Under ROOT it writes what keibawatch reads from its working folder:
#   C:/uma/sonar2/sonar.ini, C:/uma/dat/yyyyMMdd/RARace.dat (RA records) and *.tc (TC records).
# Usage:
#   data-program.sh races ROOT [SPEC ...]  sonar.ini, and today's RARace.dat when a SPEC is given
#       SPEC is CODE:HHMM[,HHMM...] (course code 01-10, one start time a race, 12 at most)
#       or CODE+MIN: 12 races, the first MIN minutes from now, then every 30 minutes until 23:59
#   data-program.sh change ROOT CODE RACE HHMM  a tc file: race RACE of course CODE now starts at HHMM
set -eu
here=$(cd "$(dirname "$0")" && pwd)
cmd=$1 root=$2; shift 2
today=$(date +%Y%m%d)
dir="$root/C:/uma/dat/$today"

pad() { printf "%-$1s" "$2"; }  # a field padded with spaces to its width

case "$cmd" in
races)
    mkdir -p "$root/C:/uma/sonar2"
    printf '"C:\\uma\\"\r\n' > "$root/C:/uma/sonar2/sonar.ini"
    [ $# -gt 0 ] || exit 0
    mkdir -p "$dir"
    out=""
    for spec in "$@"; do
        if [[ $spec == *+* ]]; then
            code=${spec%%+*} times=""
            first=$(( $(date +%s) / 60 * 60 + ${spec#*+} * 60 ))
            for n in $(seq 0 11); do
                t=$(( first + n * 1800 ))
                [ "$(date -d "@$t" +%Y%m%d)" = "$today" ] && times+="$(date -d "@$t" +%H%M),"
            done
            times=${times%,}
        else
            code=${spec%%:*} times=${spec#*:}
        fi
        n=0
        for hhmm in ${times//,/ }; do
            n=$((n + 1))
            rec="RA7${today}${today:0:4}${today:4:4}${code}0101$(printf %02d $n)"
            out+="$(pad 873 "$rec")$hhmm$(pad 393 "")"$'\r\n'
        done
    done
    printf '%s' "$out" > "$dir/RARace.tmp"
    mv "$dir/RARace.tmp" "$dir/RARace.dat"
    ;;
change)
    code=$1 race=$(printf %02d "$((10#$2))") new=$3
    name=$(iconv -f SHIFT_JIS -t UTF-8 "$here/CodeTable.csv" | tr -d '\r' |
        awk -F, -v c="$code" '$1 == "2001" && $2 == c { print $4 }')
    old=$(grep -a "^RA7.\{16\}${code}0101${race}" "$dir/RARace.dat" | cut -c874-877 || true)
    rec="TC7${today}${today:0:4}${today:4:4}${code}0101${race}$(date +%m%d%H%M)${new}$(pad 4 "$old")"
    printf '%s\r\n' "$rec" > "$dir/$name${today}_$race.tmp"
    mv "$dir/$name${today}_$race.tmp" "$dir/$name${today}_$race.tc"
    ;;
*)
    echo "usage: data-program.sh races ROOT [SPEC ...] | change ROOT CODE RACE HHMM" >&2; exit 2 ;;
esac
