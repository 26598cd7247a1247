#!/usr/bin/env bash
# Builds the solution and runs tests/SisMgr.Tests with xunit's console runner under Mono and Xvfb.
# The last line is "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build SisMgr.sln -c Release -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
log=$(mktemp)
xvfb-run -a mono "$runner" tests/SisMgr.Tests/bin/Release/net48/SisMgr.Tests.dll -noshadow 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
total=$(grep -oP 'Total: \K[0-9]+' "$log" | tail -1); failed=$(grep -oP 'Failed: \K[0-9]+' "$log" | tail -1); errors=$(grep -oP 'Errors: \K[0-9]+' "$log" | tail -1)
total=${total:-0}; failed=$((${failed:-0} + ${errors:-0})); [ "$rc" -ne 0 ] && [ "$failed" -eq 0 ] && failed=1
echo "$((total - ${failed})) passed, ${failed} failed"
[ "$rc" -eq 0 ]
