#!/usr/bin/env bash
# Builds every part (dotnet build Synergy.sln, output in bin/) and runs all tests under Mono.
# Prints one line "N passed, N failed" and exits non-zero when the build or a test fails.
set -uo pipefail
cd "$(dirname "$0")"
dotnet build Synergy.sln -v q -nologo -clp:ErrorsOnly || exit 1
[ "${1:-}" = "--no-tests" ] && exit 0
server=$(bash stubs/servers/up.sh | tail -1) || exit 1
trap 'kill $server 2>/dev/null' EXIT
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
rm -rf tests/results && mkdir -p tests/results
status=0
for dll in tests/*.Tests/bin/Debug/*.Tests.dll; do
  name=$(basename "$dll" .dll)
  MONO_IOMAP=all xvfb-run -a mono "$runner" "$dll" -noshadow -xml "tests/results/$name.xml" || { echo "$name: the runner exited with $?"; status=1; }
done
python3 - <<'PY' || status=1
import glob, xml.etree.ElementTree as ET
p = f = 0
for x in glob.glob('tests/results/*.xml'):
    for a in ET.parse(x).getroot().iter('assembly'):
        p += int(a.get('passed', 0)); f += int(a.get('failed', 0)) + int(a.get('errors', 0))
print(f'{p} passed, {f} failed')
raise SystemExit(1 if f or not p else 0)
PY
exit $status
