#!/bin/bash
# Builds every project and runs the xunit tests under Mono and Xvfb, with the stand-ins the tests talk to
# (mosquitto on 127.0.0.1; the Modbus tests start the device stand-in themselves on 127.0.0.1:502).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build ProcessView.sln -v q -nologo
export MONO_IOMAP=all
pids=()
trap 'kill "${pids[@]}" 2>/dev/null || true' EXIT
mosquitto -p 1883 >/dev/null 2>&1 & pids+=($!)
sleep 2
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
OUT=003_ProfileUtility/tests/bin/Debug/net48
xvfb-run -a mono "$RUNNER" "$OUT/ProfileUtility.Tests.dll" -noappdomain -xml "$OUT/results.xml" || status=$?
python3 - "$OUT/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
exit ${status:-0}
