#!/usr/bin/env bash
# Builds the program and its tests and runs every test under Mono and Xvfb, against a database of
# the tests' own (dyeing_test, made anew) behind a SQL Server stand-in on port 1434.
# The last line is "N passed, N failed".
set -e
cd "$(dirname "$0")"
bash setup.sh
dotnet build tests -v q -nologo
stubs/services.sh up dyeing_test 1434 new
trap 'stubs/services.sh down 1434' EXIT
rm -rf ~/PDF/*
set +e
(cd tests/bin/Debug/net48 && MONO_IOMAP=all xvfb-run -a -s "-screen 0 1600x1000x24" \
    mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe dyeing.Tests.dll -parallel none -appdomains denied -xml /tmp/dyeing-tests.xml)
python3 - <<'PY'
import xml.etree.ElementTree as ET, sys
a = ET.parse('/tmp/dyeing-tests.xml').getroot().find('assembly')
print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
sys.exit(0 if a.get('failed') == '0' and a.get('errors', '0') == '0' and a.get('total') != '0' else 1)
PY
