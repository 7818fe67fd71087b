#!/bin/bash
# Builds the suite and runs every test assembly (tests/*/bin/Debug/net48/*.Tests.dll) under Mono.
# Prints a closing line "N passed, N failed"; exits non-zero on any build or test failure.
set -o pipefail
cd "$(dirname "$0")/.."
dotnet build AWS.sln -nologo -v q -clp:ErrorsOnly || exit 1
runner=$(ls "$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')"xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
export MONO_REGISTRY_PATH=$(mktemp -d) MONO_IOMAP=all
dlls=$(ls tests/*/bin/Debug/net48/*.Tests.dll 2>/dev/null)
if [ -z "$dlls" ]; then echo "0 passed, 0 failed"; exit 0; fi
out=$(mktemp -d)
timeout -k 30 75m xvfb-run -a mono "$runner" $dlls -parallel none -noshadow -xml "$out/results.xml"
rc=$?
sum() { grep -o "<assembly [^>]*" "$out/results.xml" | grep -o " $1=\"[0-9]*\"" | grep -o '[0-9]*' | paste -sd+ | bc; }
passed=$(sum passed); failed=$(sum failed)
echo "${passed:-0} passed, ${failed:-0} failed"
exit $rc
