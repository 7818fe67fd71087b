#!/bin/bash
# Builds the suite and runs every test assembly (tests/*/bin/Debug/net48/*.Tests.dll) under Mono, each
# in a runner of its own. Prints a closing line "N passed, N failed"; exits non-zero on any build or
# test failure.
set -o pipefail
cd "$(dirname "$0")/.."
dotnet build AWS.sln -nologo -v q -clp:ErrorsOnly || exit 1
runner=$(ls "$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')"xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
export MONO_REGISTRY_PATH=$(mktemp -d) MONO_IOMAP=all
out=$(mktemp -d)
passed=0; failed=0; rc=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  [ -f "$dll" ] || continue
  name=$(basename "$dll" .dll); log="$out/$name.log"
  timeout -k 30 30m xvfb-run -a mono "$runner" "$dll" -parallel none -noshadow -verbose > "$log" 2>&1 &
  job=$!
  # Mono now and then never ends unloading a test domain whose tests have all run: the results are
  # in the log by then, so that runner is stopped a minute after it printed "Finished:".
  finished=""
  while kill -0 $job 2>/dev/null; do
    sleep 2
    if [ -z "$finished" ] && grep -q "^  Finished: *$name\$" "$log"; then finished=$SECONDS; fi
    if [ -n "$finished" ] && [ $((SECONDS - finished)) -gt 60 ]; then pkill -9 -f "xunit.console.exe $dll"; fi
  done
  wait $job; r=$?
  grep -av "\[STARTING\]\|\[FINISHED\]" "$log"
  ran=$(grep -c "\[FINISHED\]" "$log"); bad=$(grep -c "\[FAIL\]" "$log")
  passed=$((passed + ran - bad)); failed=$((failed + bad))
  if [ $bad -gt 0 ] || ! grep -q "^  Finished: *$name\$" "$log" || { [ -z "$finished" ] && [ $r -ne 0 ]; }; then rc=1; fi
done
echo "$passed passed, $failed failed"
exit $rc
