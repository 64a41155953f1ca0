#!/usr/bin/env bash
# Builds every project of the suite, then runs each test assembly under Mono with the xunit
# console runner. Windows need a display: run it as  xvfb-run -a ./test.sh
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build suite.slnx -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe 2>/dev/null | head -1)
passed=0; failed=0
# Mono now and then fails to open the Xvfb display in a test process (every form of that run then
# fails), or crashes in native code (libgdiplus) and hangs in its crash reporter, or hangs unloading
# the test domain after the tests finished (its timer thread aborted mid-sort), before the results
# are written; such a run is stopped and made again, at most twice. Each test class runs in its own
# process, so that a crash costs one class's run, not the assembly's (CI of 02dc26b had MelriLio.Tests
# crash in each of its three runs).
run() {
  (cd "$(dirname "$dll")" && exec timeout 3600 mono "$runner" "$(basename "$dll")" -noshadow -parallel none -class "$ns.$cls" -xml "$xml") > "$log" 2>&1 &
  local pid=$! after=0
  tail -n +1 -f --pid=$pid "$log" &
  while kill -0 $pid 2>/dev/null; do
    if grep -q "Native Crash Reporting" "$log"; then sleep 10; pkill -KILL -P $pid; fi
    if grep -q "^  Finished: " "$log" && [ $((after += 5)) -gt 300 ]; then echo "Hung after the tests finished" >> "$log"; pkill -KILL -P $pid; fi
    sleep 5
  done
  wait $pid
}
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  [ -f "$dll" ] || continue
  ns=$(basename "$dll" .dll)
  for cls in $(grep -l "<Fact\|<Theory" tests/$ns/*.vb | xargs sed -n "s/^Public Class \([A-Za-z0-9_]*\).*/\1/p"); do
    xml="$(mktemp)"
    log="$(mktemp)"
    run
    for again in 1 2; do grep -q "Could not open display\|Native Crash Reporting\|Hung after the tests finished" "$log" && run; done
    rm -f "$log"
    p=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*' | awk '{s+=$1} END {print s+0}')
    f=$(grep -o '<assembly [^>]*' "$xml" | grep -oE ' (failed|errors)="[0-9]*"' | grep -o '[0-9]*' | awk '{s+=$1} END {print s+0}')
    [ -s "$xml" ] || f=1
    passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
    rm -f "$xml"
  done
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
