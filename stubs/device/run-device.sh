#!/bin/bash
# Starts the stand-in for the survey instrument on a serial port (device.py: a pty linked as /dev/ttyUSB9) in
# the background, after building ptyioctl.so, the ioctl wrapper that lets mono open a pty. Arguments go to
# device.py (--help lists them); its log goes to $DEVICE_LOG. Prints LD_PRELOAD=… for mono and DEVICE_PID=….
set -e
d=$(cd "$(dirname "$0")" && pwd)
so=$d/bin/ptyioctl.so
log=${DEVICE_LOG:-/tmp/lorrivio-device.log}
[ -f "$so" ] || { mkdir -p "$d/bin"; gcc -shared -fPIC -O2 -o "$so" "$d/ptyioctl.c" -ldl; }
python3 "$d/device.py" "$@" >"$log" 2>&1 &
pid=$!
for i in $(seq 50); do
  grep -q -- '-> /dev/pts' "$log" && break
  kill -0 $pid 2>/dev/null || { cat "$log" >&2; exit 1; }
  sleep 0.1
done
echo "LD_PRELOAD=$so"
echo "DEVICE_PID=$pid"
