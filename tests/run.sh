#!/usr/bin/env bash
# Builds both parts, the meter stand-in and the tests, then runs the tests under Xvfb with the
# serial line stand-in: /dev/ttyS90 for the program, /dev/ttyS91 for the library's session.
set -eu
cd "$(dirname "$0")/.."
dotnet build stubs/MeterStandIn/MeterStandIn.vbproj
dotnet build tests/VALREREL.Tests/VALREREL.Tests.vbproj
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
log=$(mktemp)
status=0
SERIAL_LINE_NUMBER="90 91" bash stubs/serial-line.sh timeout 1800 xvfb-run -a -s "-screen 0 1024x768x24" \
  mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/VALREREL.Tests/bin/Debug/net48/VALREREL.Tests.dll -noappdomain -parallel none 2>&1 | tee "$log" || status=$?
# The summary as one plain line: "N passed, N failed".
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$log" |
  { read -r total errors failed skipped && echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"; }
rm -f "$log"
exit $status
