#!/bin/bash
# Builds the program and its tests, then runs the tests under Mono on an X display.
set -u
cd "$(dirname "$0")"
OWN_DISPLAY=1 . ./env.sh
dotnet build tests/Tests.vbproj -nologo -v q || exit 1
out=$(mktemp)
mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe tests/bin/Debug/net48/Tests.dll -parallel none -noshadow "$@" | tee "$out"
rc=${PIPESTATUS[0]}
sum=$(grep -E 'Total: [0-9]+' "$out" | tail -1)
total=$(echo "$sum" | sed -E 's/.*Total: ([0-9]+).*/\1/')
bad=$(echo "$sum" | sed -E 's/.*Errors: ([0-9]+), Failed: ([0-9]+).*/\1 \2/' | awk '{print $1+$2}')
skip=$(echo "$sum" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
[ -n "$total" ] && echo "$((total - bad - skip)) passed, $bad failed, $skip skipped"
exit $rc
