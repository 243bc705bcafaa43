#!/bin/bash
# Builds the library, the program and the tests, then runs the tests under Xvfb.
# Prints xunit's summary and the plain line "N passed, N failed"; exits non-zero on a failure.
set -o pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build tests/Tests.vbproj -c Release -nologo -v q || exit 1
# Stand-ins: Excel.exe, WinWord.exe and xdg-open on PATH; the SMTP stand-in and its certificate.
dotnet build stubs/SmtpStandIn/SmtpStandIn.vbproj -c Release -nologo -v q || exit 1
sh stubs/SmtpStandIn/cert.sh || exit 1
export PATH="$PWD/stubs:$PATH"
OUT=tests/bin/Release
LOG=$(mktemp)
xvfb-run -a -s "-screen 0 1280x1024x24 +extension GLX" \
  mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe "$OUT/Tests.dll" -parallel none -noshadow 2>&1 | tee "$LOG"
RC=$?
LINE=$(grep -aE "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$LOG" | tail -1)
TOTAL=$(echo "$LINE" | sed -E 's/.*Total: ([0-9]+).*/\1/')
ERRS=$(echo "$LINE" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
FAILED=$(echo "$LINE" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
SKIPPED=$(echo "$LINE" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
[ -z "$LINE" ] && { echo "0 passed, 1 failed"; exit 1; }
echo "$((TOTAL - FAILED - ERRS - SKIPPED)) passed, $((FAILED + ERRS)) failed"
[ "$RC" -eq 0 ] && [ "$FAILED" -eq 0 ] && [ "$ERRS" -eq 0 ]
