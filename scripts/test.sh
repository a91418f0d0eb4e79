#!/usr/bin/env bash
# Builds the whole solution and runs every test project under Mono inside Xvfb.
# Prints the summary as its last line: "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build POS.slnx -m -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
# A Windows-printer ('W') receipt prints through CUPS: a queue named Kitchen that prints to nowhere.
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.2; done
lpstat -p Kitchen >/dev/null 2>&1 || lpadmin -p Kitchen -E -v file:///dev/null
# The tests' own My.Settings store starts empty on every run (Mono keeps it in the home folder).
rm -rf "$HOME/.local/share/Mono development team"/Tests_*
runner="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
passed=0; failed=0
for dll in tests/VB/bin/Debug/Tests.dll tests/CS/bin/Debug/CsTests.dll; do
  [ -f "$dll" ] || continue
  out=$(cd "$(dirname "$dll")" && xvfb-run -a mono "$runner" "$(basename "$dll")" -noshadow 2>&1)
  echo "$out"
  line=$(echo "$out" | grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+" | tail -1)
  if [ -z "$line" ]; then failed=$((failed+1)); continue; fi
  t=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); e=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); s=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  passed=$((passed + t - f - s)); failed=$((failed + f + e))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
