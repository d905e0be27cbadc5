#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono and Xvfb.
# Prints the totals as one line "N passed, N failed"; exits non-zero on a failure.
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
out=${ARTIFACTS:-$root/artifacts}
dotnet build "$root/tests/Bid2GoEval.Tests.vbproj" --artifacts-path "$out" -nologo -v q
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
work=$(mktemp -d)
cd "$work"
set +e
timeout "${TEST_TIMEOUT:-1800}" xvfb-run -a mono "$runner" "$out/bin/Bid2GoEval.Tests/debug/Bid2GoEval.Tests.dll" -noappdomain -parallel none -xml "$work/results.xml" "$@"
rc=$?
set -e
python3 - "$work/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().findall('assembly')
    total = sum(int(x.get('total', 0)) for x in a)
    failed = sum(int(x.get('failed', 0)) + int(x.get('errors', 0)) for x in a)
    skipped = sum(int(x.get('skipped', 0)) for x in a)
except Exception:
    total, failed, skipped = 0, 1, 0
print(f"{total - failed - skipped} passed, {failed} failed")
PY
exit $rc
