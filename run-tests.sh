#!/usr/bin/env bash
# Builds the program, its libraries and stand-ins, and runs every test (xUnit under Mono and Xvfb).
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build tests/WMSRF3.Tests.vbproj -nologo -v q || exit 1
PACKAGES=$(dotnet nuget locals global-packages -l | sed -E 's/^global-packages: //')
XUNIT="$PACKAGES/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
OUT=$(ls -d tests/bin/Debug/net48)
timeout 2400 xvfb-run -a mono "$XUNIT" "$OUT/WMSRF3.Tests.dll" -noshadow -appdomains denied -parallel none 2>&1 | tee /tmp/wmsrf3-tests.log
LINE=$(grep -E 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+' /tmp/wmsrf3-tests.log | tail -1)
TOTAL=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$LINE")
ERRORS=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$LINE")
FAILED=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$LINE")
SKIPPED=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$LINE")
[ -n "$LINE" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((TOTAL - FAILED - SKIPPED)) passed, $((FAILED + ERRORS)) failed"
[ "$FAILED" = 0 ] && [ "$ERRORS" = 0 ]
