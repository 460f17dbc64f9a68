#!/usr/bin/env bash
# Builds every part and runs every test project (run it under a display: xvfb-run -a ./test.sh).
# Ends with the line "N passed, N failed"; exits non-zero when the build or a test fails.
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
# The wizard expects a day-first date format (its log is read back by it).
export LANG=en_IN.UTF-8
# The update site's tests serve it on this machine (stubs/UpdateSite/serve.sh maps it the same way).
grep -q "www.updates.example" /etc/hosts || echo "127.0.0.1 www.updates.example" >> /etc/hosts
dotnet build ITRWizard.sln -nologo -v q || exit 1
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472)/xunit.console.exe
rm -rf TestResults && mkdir -p TestResults
status=0
for dll in tests/*/bin/Debug/*.Tests.dll; do
  name=$(basename "$dll" .dll)
  # The runner sits beside the tests, so that Application.StartupPath is the tests' folder.
  cp -n "$(dirname "$runner")"/* "$(dirname "$dll")/"
  mono "$(dirname "$dll")/xunit.console.exe" "$dll" -noshadow -xml "TestResults/$name.xml" || status=1
done
python3 - <<'PY'
import glob, xml.etree.ElementTree as ET
p = f = 0
for x in glob.glob("TestResults/*.xml"):
    for a in ET.parse(x).getroot().iter("assembly"):
        p += int(a.get("passed", 0)); f += int(a.get("failed", 0)) + int(a.get("errors", 0))
print(f"{p} passed, {f} failed")
PY
exit $status
