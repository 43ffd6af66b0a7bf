#!/usr/bin/env bash
# Builds the whole solution and runs the tests under Mono (windows under Xvfb).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build ObneZo.slnx -c Release -v q -nologo -clp:ErrorsOnly
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=tests/ObneZo.Tests/bin/Release
rm -f TestResults.xml
set +e
xvfb-run -a mono "$runner" "$out/ObneZo.Tests.dll" -noshadow -parallel none -xml TestResults.xml
rc=$?
set -e
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse("TestResults.xml").getroot().find("assembly")
print(f"tests: {int(a.get('passed'))} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {int(a.get('skipped'))} skipped")
PY
exit $rc
