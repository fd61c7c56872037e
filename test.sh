#!/usr/bin/env bash
# Builds every part (ME3011.sln) and runs all test projects under mono, forms under xvfb-run.
# Prints the runner's totals as a last line "N passed, N failed"; exits non-zero on any failure.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
export XDG_DATA_HOME="${XDG_DATA_HOME:-$(mktemp -d)}"  # also HOME of the test runs (Mono keeps dialog state there)
dotnet build ME3011.sln -v q -nologo || { echo "0 passed, 1 failed"; exit 1; }
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
passed=0; failed=0; rc=0
for dll in $(find . -path '*test*/bin/Debug/net48/*.Tests.dll' | sort); do
  out=$(HOME="$XDG_DATA_HOME" timeout 1200 xvfb-run -a mono "$runner" "$dll" -noshadow 2>&1); r=$?
  echo "$out"
  tot=$(echo "$out" | grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' | tail -1)
  if [ -z "$tot" ]; then failed=$((failed+1)); rc=1; continue; fi
  set -- $(echo "$tot" | grep -oE '[0-9]+')
  passed=$((passed+$1-$2-$3-$4)); failed=$((failed+$2+$3))
  [ $r -ne 0 ] && rc=1
done
echo "$passed passed, $failed failed"
exit $rc
