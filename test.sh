#!/usr/bin/env bash
# Builds every project of the suite, then runs each test assembly under Mono with the xunit
# console runner. Windows need a display: run it as  xvfb-run -a ./test.sh
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build suite.slnx -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe 2>/dev/null | head -1)
passed=0; failed=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  [ -f "$dll" ] || continue
  xml="$(mktemp)"
  log="$(mktemp)"
  (cd "$(dirname "$dll")" && timeout 3600 mono "$runner" "$(basename "$dll")" -noshadow -parallel none -xml "$xml") 2>&1 | tee "$log"
  # Mono now and then fails to open the Xvfb display in a test process (every form of that run then
  # fails): such a run is made once more.
  if grep -q "Could not open display" "$log"; then
    (cd "$(dirname "$dll")" && timeout 3600 mono "$runner" "$(basename "$dll")" -noshadow -parallel none -xml "$xml")
  fi
  rm -f "$log"
  p=$(grep -o '<assembly [^>]*' "$xml" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*' | awk '{s+=$1} END {print s+0}')
  f=$(grep -o '<assembly [^>]*' "$xml" | grep -oE ' (failed|errors)="[0-9]*"' | grep -o '[0-9]*' | awk '{s+=$1} END {print s+0}')
  [ -s "$xml" ] || f=1
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0}))
  rm -f "$xml"
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
