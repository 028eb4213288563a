#!/bin/bash
# Builds every project and runs the xunit tests under Mono and Xvfb, with the stand-ins the tests talk to
# (mosquitto on 127.0.0.1; the Modbus tests start the device stand-in themselves on 127.0.0.1:502).
# Each test class runs in its own Mono process (ended after 5 minutes, so that a dialog left open can't stall
# the run); a class whose process dies natively or whose tests fail is run again in a new process, up to five
# times (Mono's WinForms now and then corrupts an object of the process: a crash, or a NullReferenceException on
# a live form).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build ProcessView.sln -v q -nologo
export MONO_IOMAP=all
# A large nursery means fewer minor collections; with it the crashes above were not seen in 36 runs of ModbusTests
# (6 in 46 without it).
export MONO_GC_PARAMS=nursery-size=256m
pids=()
TESTHOME=$(mktemp -d)
trap 'kill "${pids[@]}" 2>/dev/null || true; rm -rf "$TESTHOME"' EXIT
mosquitto -p 1883 >/dev/null 2>&1 & pids+=($!)
sleep 1
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
# Mono keeps the file dialogs' last folder in ~/.mono; a folder left there by another run makes a dialog stop on a
# message box. The tests run with a HOME of their own, as on a new machine (removed on exit).
export HOME=$TESTHOME
OUT=003_ProfileUtility/tests/bin/Debug/net48
CLASSES=$(grep -l "<Fact" 003_ProfileUtility/tests/*.vb | xargs grep -h "^Public Class" | awk '{print $3}' | grep -v Fixture)
rm -f "$OUT"/results-*.xml "$OUT/modbus_device.pid"
for c in $CLASSES; do
  for try in 1 2 3 4 5; do
    rm -f "$OUT/results-$c.xml"
    rc=0
    xvfb-run -a timeout 300 mono "$RUNNER" "$OUT/ProfileUtility.Tests.dll" -noappdomain -class "Profile.Utility.Tests.$c" -xml "$OUT/results-$c.xml" || rc=$?
    # A device stand-in left by a crashed process: ModbusDeviceFixture wrote its process id.
    if [ -f "$OUT/modbus_device.pid" ]; then kill "$(cat "$OUT/modbus_device.pid")" 2>/dev/null || true; rm -f "$OUT/modbus_device.pid"; fi
    [ -s "$OUT/results-$c.xml" ] && [ $rc -lt 128 ] && grep -q 'failed="0"' "$OUT/results-$c.xml" && break
    [ $try -lt 5 ] && echo "(the Mono process running $c crashed or failed (exit $rc); running it again)"
  done
done
python3 - "$OUT" $CLASSES <<'PY'
import sys, os, xml.etree.ElementTree as ET
out, classes = sys.argv[1], sys.argv[2:]
p = f = s = 0; missing = []
for c in classes:
    path = os.path.join(out, f"results-{c}.xml")
    if not os.path.exists(path) or os.path.getsize(path) == 0:
        missing.append(c); continue
    a = ET.parse(path).getroot().find('assembly')
    p += int(a.get('passed')); f += int(a.get('failed')); s += int(a.get('skipped'))
if missing: print("no results for:", " ".join(missing))
print(f"{p} passed, {f + len(missing)} failed, {s} skipped")
sys.exit(1 if f or missing or p == 0 else 0)
PY
