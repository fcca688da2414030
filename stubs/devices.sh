#!/usr/bin/env bash
# Starts the device stand-ins for a run of 002_PELRILIO (as root, which may link /dev/ttyUSBn):
# the GPS receiver on /dev/ttyUSB0 with TRACK, and one phone per SCENARIO on /dev/ttyUSB1, 2, ...
# Usage: bash stubs/devices.sh [TRACK [SCENARIO...]]   (Ctrl+C stops them)
cd "$(dirname "$0")"
mkdir -p bin && gcc -shared -fPIC -O2 -o bin/ptyline.so ptyline.c -ldl || exit 1
track=${1:-gps-track.txt}
shift
[ $# -gt 0 ] || set -- phone1.txt
python3 gps.py /dev/ttyUSB0 "$track" &
n=1
for scenario in "$@"; do
  python3 phone.py /dev/ttyUSB$n "$scenario" &
  n=$((n + 1))
done
trap 'kill $(jobs -p) 2>/dev/null' EXIT INT TERM
wait
