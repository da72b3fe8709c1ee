#!/usr/bin/env bash
# Builds every project of Examples.slnx, then runs each test assembly under Mono (in one Xvfb when no
# display is set) and ends with one line: "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all

if [ "${1:-}" != "--tests-only" ]; then
  dotnet build Examples.slnx -nologo -v:q -clp:ErrorsOnly || { echo "0 passed, 1 failed (the build failed)"; exit 1; }
  if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" "$0" --tests-only; fi
fi

packages="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"

passed=0 failed=0
rm -rf .test-results && mkdir -p .test-results
for dll in tests/*/bin/*/Debug/net48/*.Tests.dll; do
  name=$(basename "$dll" .dll)
  timeout 900 mono "$runner" "$dll" -parallel none -nologo -xml ".test-results/$name.xml"
  if [ -f ".test-results/$name.xml" ]; then
    read -r total fail err < <(python3 - ".test-results/$name.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
t = f = e = 0
for a in ET.parse(sys.argv[1]).getroot().iter("assembly"):
    t += int(a.get("total", 0)); f += int(a.get("failed", 0)); e += int(a.get("errors", 0))
print(t, f, e)
PY
)
    passed=$((passed + total - fail)); failed=$((failed + fail + err))
  else
    failed=$((failed + 1))
  fi
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
