#!/usr/bin/env bash
# Builds every part and runs every test project under Mono (with a virtual display where none is set).
set -euo pipefail
cd "$(dirname "$0")/.."
# The programs were written for a Chinese Windows (code page 936): the tests run in the zh_CN.GBK locale.
export MONO_IOMAP=all LANG=zh_CN.GBK LC_ALL=zh_CN.GBK
# dotnet's own messages stay in English: the summary below reads them.
export DOTNET_CLI_UI_LANGUAGE=en
dotnet build Tools.sln
log=$(mktemp)
status=0
if [ -n "${DISPLAY:-}" ]; then run=(); else run=(xvfb-run -a); fi
# One test project at a time: the programs under test keep db.db in the test runner's folder, which all of them share.
# A test host that Mono's WinForms brings down (a crash on its finalizer thread, not a test's verdict) makes the run
# go once more; a failed test does not.
for try in 1 2; do
  status=0
  "${run[@]}" dotnet test Tools.sln --no-build -m:1 2>&1 | tee "$log" || status=$?
  grep -q "Test host process crashed" "$log" || break
done
passed=$(grep -oE 'Passed: +[0-9]+' "$log" | awk '{s+=$2} END {print s+0}')
failed=$(grep -oE 'Failed: +[0-9]+' "$log" | awk '{s+=$2} END {print s+0}')
echo "$passed passed, $failed failed"
rm -f "$log"
exit $status
