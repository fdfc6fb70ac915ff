#!/usr/bin/env bash
# Builds everything and runs all tests under Mono (the README's test command).
set -euo pipefail
cd "$(dirname "$0")/.."
rm -rf testroot
dotnet build Kaigo.slnx -m -nologo -v:q -clp:ErrorsOnly
export MONO_IOMAP=all
out=$(mktemp)
set +e
# The program runs with its Application folder as the current directory (DateUtil reads
# JapaneseCalendar.ini from there), so the tests do too.
(cd testroot/Application && xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono xunit.console.exe Kaigo.Tests.dll -noshadow -parallel none -xml ../results.xml) 2>&1 | tee "$out"
rc=${PIPESTATUS[0]}
set -e
python3 - testroot/results.xml <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    r = ET.parse(sys.argv[1]).getroot()
    a = [x for x in r.iter('assembly')]
    p = sum(int(x.get('passed', 0)) for x in a); f = sum(int(x.get('failed', 0)) + int(x.get('errors', 0)) for x in a)
    s = sum(int(x.get('skipped', 0)) for x in a)
    print(f"{p} passed, {f} failed, {s} skipped")
except Exception as e:
    print("no test results:", e)
PY
exit $rc
