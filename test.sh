#!/bin/bash
# Builds all five parts and the stubs, then runs the xunit tests under Mono inside Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build tests/LorriVio.Tests.vbproj -nologo -v q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
xml=$(mktemp --suffix=.xml) log=$(mktemp)
tmp= runhome=
trap 'rm -rf "$xml" "$log" "$tmp" "$runhome"' EXIT
# The ioctl wrapper that lets mono open the pty of the instrument stand-in (SerialTests starts the device).
so=stubs/device/bin/ptyioctl.so
[ -f $so ] || { mkdir -p stubs/device/bin; gcc -shared -fPIC -O2 -o $so stubs/device/ptyioctl.c -ldl; }
# Mono's native font code (libgdiplus) can, rarely, abort the process from the finalizer thread, and its crash
# reporter then hangs; rarely too, Mono can't open Xvfb's display. Each attempt is killed after 600 s (the tests take
# about a minute); a run that ends without its results (a crash or a hang, not a failed test) or without a display
# is made once more.
for attempt in 1 2; do
  : > "$xml"
  # A fresh home (Mono's registry and file-dialog settings) and temp folder for each run.
  rm -rf "$tmp" "$runhome"
  tmp=$(mktemp -d) runhome=$(mktemp -d)
  set +e
  HOME=$runhome TMPDIR=$tmp MONO_IOMAP=all xvfb-run -a timeout -k 10 600 env LD_PRELOAD=$PWD/$so mono "$runner" tests/bin/Debug/net48/LorriVio.Tests.dll -parallel none -noshadow -xml "$xml" -verbose >"$log" 2>&1
  rc=$?
  set -e
  grep -v '\[STARTING\]\|\[FINISHED\]' "$log" || true
  [ -s "$xml" ] && ! grep -q 'Could not open display' "$log" && break
  pkill -f stubs/device/device.py || true
  echo "The test run ended without results or a display (exit code $rc); the last test started: $(grep '\[STARTING\]' "$log" | tail -1)" >&2
done
python3 - "$xml" <<'PY'
import sys, xml.etree.ElementTree as E
a = E.parse(sys.argv[1]).getroot().find('assembly')
print(f"{int(a.get('passed'))} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
PY
exit $rc
