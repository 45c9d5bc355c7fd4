#!/bin/bash
# Installs what the build and the tests need, builds all parts and stand-ins;
# "bash build.sh test" then runs every test project under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v gcc >/dev/null; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth gcc
fi
for s in stubs/*/build.sh; do [ -e "$s" ] && bash "$s"; done
dotnet build CysaNex.sln
[ "$1" = test ] || exit 0

export MONO_IOMAP=all MONO_REGISTRY_PATH="$PWD/tests/.registry" LD_LIBRARY_PATH="$PWD/stubs/kernel32:$PWD/stubs/user32${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
passed=0; failed=0; rc=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll tests/*/bin/Debug/net48/*.Tests.exe; do
  xml="$(mktemp)"
  (cd "$(dirname "$dll")" && xvfb-run -a mono "$runner" "$(basename "$dll")" -xml "$xml") || rc=1
  p=$(grep -o 'passed="[0-9]*"' "$xml" | head -1 | tr -dc 0-9); f=$(grep -o 'failed="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)
  e=$(grep -o ' errors="[0-9]*"' "$xml" | head -1 | tr -dc 0-9)
  passed=$((passed + ${p:-0})); failed=$((failed + ${f:-0} + ${e:-0}))
  [ -n "$p" ] || { failed=$((failed + 1)); rc=1; }
done
echo "$passed passed, $failed failed"
[ $rc = 0 ] && [ $failed = 0 ]
