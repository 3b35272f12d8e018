#!/usr/bin/env bash
# Builds every part of the suite and runs all the tests under Mono and Xvfb: ./test.sh
set -e
cd "$(dirname "$0")"
dotnet build suite.slnx -nologo -v q
cd tests/bin/Debug/net48
set +e
MONO_IOMAP=all timeout 40m xvfb-run -a -s "-screen 0 1280x1024x24" mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
    Tests.dll -parallel none -noshadow -xml results.xml "$@"
status=$?
# The closing line: counts from the runner's results.
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse("results.xml").getroot().find("assembly")
print(f"{int(a.get('passed'))} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
PY
exit $status
