#!/usr/bin/env bash
# Builds the program and its tests, runs them under Mono and Xvfb, and prints "N passed, N failed".
cd "$(dirname "$0")/.."
# Mono's X11 driver or libgdiplus hangs the test host now and then (about one run in twenty here,
# at no fixed test): a run that hangs or crashes is run once more, and says so.
for attempt in 1 2; do
rm -rf tests/ZalbeRel.Tests/TestResults
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/ZalbeRel.Tests \
  --blame-hang-timeout 90s --blame-hang-dump-type none --logger "trx;LogFileName=results.trx" "$@"
python3 -c '
import re, sys
s = open("tests/ZalbeRel.Tests/TestResults/results.trx", encoding="utf-8").read()
sys.exit(0 if re.search(r"<ResultSummary outcome=.(\w+)", s).group(1) != "Completed" and re.search(r" failed=.(\d+)", s).group(1) == "0" else 1)' 2>/dev/null || break
[ $attempt = 1 ] && echo "The test host hung or crashed: running the tests once more."
done
python3 - <<'PY'
import glob, re, sys
files = sorted(set(glob.glob("tests/ZalbeRel.Tests/TestResults/**/*.trx", recursive=True)))
passed = failed = 0
for f in files:
    s = open(f, encoding="utf-8").read()
    p, fl = map(int, re.search(r'<Counters total="\d+" executed="\d+" passed="(\d+)" failed="(\d+)"', s).groups())
    passed += p; failed += fl
    # a crashed or hung test host ends a run that is not Completed with no failed test: count it as failed
    if re.search(r'<ResultSummary outcome="(\w+)"', s).group(1) != "Completed" and fl == 0:
        failed += 1
if not files:
    failed += 1
print(f"{passed} passed, {failed} failed")
sys.exit(1 if failed or not passed else 0)
PY
