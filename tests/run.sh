#!/usr/bin/env bash
# Builds the program and its tests, runs them under Mono and Xvfb, and prints "N passed, N failed".
cd "$(dirname "$0")/.."
rm -rf tests/ZalbeRel.Tests/TestResults
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/ZalbeRel.Tests \
  --blame-hang-timeout 300s --blame-hang-dump-type none --logger "trx;LogFileName=results.trx" "$@"
python3 - <<'PY'
import glob, re, sys
files = glob.glob("tests/ZalbeRel.Tests/TestResults/**/*.trx", recursive=True) + glob.glob("tests/ZalbeRel.Tests/TestResults/*.trx")
passed = failed = 0
aborted = True
for f in set(files):
    s = open(f, encoding="utf-8").read()
    m = re.search(r'<Counters total="(\d+)" executed="(\d+)" passed="(\d+)" failed="(\d+)"', s)
    if m:
        total, executed, p, fl = map(int, m.groups())
        passed += p; failed += fl + (total - executed)
        aborted = 'outcome="Completed"' not in s and 'outcome="Failed"' not in s
if not files or aborted:
    failed += 1
print(f"{passed} passed, {failed} failed")
sys.exit(1 if failed or not passed else 0)
PY
