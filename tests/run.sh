#!/bin/bash
# Builds the library, the program and the tests, then runs the tests under Xvfb.
# Prints xunit's summary and the plain line "N passed, N failed"; exits non-zero on a failure.
set -o pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build tests/Tests.vbproj -c Release -nologo -v q || exit 1
OUT=tests/bin/Release
xvfb-run -a -s "-screen 0 1280x1024x24 +extension GLX" \
  mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe "$OUT/Tests.dll" -parallel none -noshadow 2>&1 | tee /tmp/xunit.out
RC=$?
LINE=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" /tmp/xunit.out | tail -1)
TOTAL=$(echo "$LINE" | sed -E 's/.*Total: ([0-9]+).*/\1/')
ERRS=$(echo "$LINE" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
FAILED=$(echo "$LINE" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
SKIPPED=$(echo "$LINE" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
[ -z "$LINE" ] && { echo "0 passed, 1 failed"; exit 1; }
echo "$((TOTAL - FAILED - ERRS - SKIPPED)) passed, $((FAILED + ERRS)) failed"
[ "$RC" -eq 0 ] && [ "$FAILED" -eq 0 ] && [ "$ERRS" -eq 0 ]
