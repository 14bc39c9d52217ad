#!/bin/bash
# Builds every part in the build (Enterprise.slnx; native stand-ins are built by the projects that need them)
# and runs all test projects with the xunit console runner under Mono. Ends with "N passed, N failed".
cd "$(dirname "$0")"
dotnet build Enterprise.slnx -c Release -nologo -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
pass=0; fail=0
for p in $(grep -oE '[0-9][^"]*/tests/[^"/]*proj' Enterprise.slnx); do
  t=$(dirname "$p")/bin/Release/net48/$(basename "${p%.*}").dll
  # a copy of the runner of its own: the programs under test keep their files in Application.StartupPath
  mkdir -p "$(dirname "$t")/runner" && cp "$(dirname "$runner")"/*.exe "$(dirname "$runner")"/*.dll "$(dirname "$runner")"/*.config "$(dirname "$t")/runner/"
  log=$(mktemp)   # a file, not a pipe: a process the tests leave behind must not hold up the run
  (cd "$(dirname "$t")" && timeout 1200 mono runner/xunit.console.exe "$(basename "$t")" -noshadow) > "$log" 2>&1; cat "$log"
  sum=$(cat "$log" | grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' | tail -1)
  if [ -z "$sum" ]; then fail=$((fail+1)); continue; fi
  read -r total errors failed skipped <<<"$(echo "$sum" | grep -oE '[0-9]+' | tr '\n' ' ')"
  pass=$((pass+total-errors-failed-skipped)); fail=$((fail+errors+failed))
done
echo "$pass passed, $fail failed"
[ "$fail" -eq 0 ]
