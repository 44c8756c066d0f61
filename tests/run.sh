#!/usr/bin/env bash
# Installs what is missing (as root, with apt-get), builds the program and its tests, and runs
# every test under Mono on a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
packages="mono-devel libmono-system-windows-forms4.0-cil xvfb xauth"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $packages
fi
# The update check's host name points at this machine, where the tests start its stand-in.
grep -q " melbetro.de$" /etc/hosts || echo "127.0.0.1 melbetro.de" >> /etc/hosts
for project in tests/*/*.*proj; do dotnet build "$project"; done
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
status=0
MONO_IOMAP=all timeout 1200 xvfb-run -a -s "-screen 0 1024x768x24" mono "$runner" tests/*/bin/Debug/net48/*.Tests.dll \
    -parallel none -xml tests/results.xml || status=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
assemblies = ET.parse('tests/results.xml').getroot().findall('assembly')
print(f"{sum(int(a.get('passed')) for a in assemblies)} passed, {sum(int(a.get('failed')) for a in assemblies)} failed")
PY
exit $status
