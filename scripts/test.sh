#!/usr/bin/env bash
# Builds the site and the tests, starts the site (scripts/start.sh), runs the tests under Mono and
# stops the site. Ends with a line "N passed, N failed".
set -uo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
"$root/scripts/start.sh" || exit 1
dotnet build "$root/tests/Tests.vbproj" -nologo -v q || { "$root/scripts/stop.sh"; exit 1; }
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48 2>/dev/null || ls -d "${NUGET_PACKAGES:-/nonexistent}"/xunit.runner.console/2.9.3/tools/net48)
mono "$runner/xunit.console.exe" "$root/tests/bin/Tests.dll" -noappdomain -xml "$root/tests/bin/results.xml" "$@"
status=$?
"$root/scripts/stop.sh"
total=$(grep -o 'total="[0-9]*"' "$root/tests/bin/results.xml" | head -1 | tr -dc 0-9)
failed=$(grep -o 'failed="[0-9]*"' "$root/tests/bin/results.xml" | head -1 | tr -dc 0-9)
errors=$(grep -o 'errors="[0-9]*"' "$root/tests/bin/results.xml" | head -1 | tr -dc 0-9)
echo "$(( ${total:-0} - ${failed:-0} )) passed, $(( ${failed:-0} + ${errors:-0} )) failed"
[ "$status" = 0 ] && [ "${total:-0}" -gt 0 ]
