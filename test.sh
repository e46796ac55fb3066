#!/usr/bin/env bash
# Builds the program and its tests and runs every test under Mono, on Xvfb where there is no
# display. Run ./install.sh first.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/NetworkTest.Tests.vbproj -nologo -v q -clp:ErrorsOnly
RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
XVFB=(); [ -n "${DISPLAY:-}" ] || XVFB=(xvfb-run -a -s "-screen 0 1280x1024x24")
RESULTS=$(mktemp --suffix=.xml)
set +e
MONO_IOMAP=all "${XVFB[@]}" mono "$RUNNER" tests/bin/Debug/net48/NetworkTest.Tests.dll -parallel none -xml "$RESULTS" "$@"
STATUS=$?
set -e
python3 - "$RESULTS" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find('assembly')
print(f"{int(a.get('passed'))} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
PY
exit $STATUS
