#!/usr/bin/env bash
# Builds every project, then runs the tests under Mono on a virtual display.
set -u
cd "$(dirname "$0")"
dotnet build -nologo -v q TelvaLin/example/Example.vbproj || exit 1
dotnet build -nologo -v q tests/Tests.vbproj || exit 1
export MONO_IOMAP=all
xvfb-run -a mono tests/bin/xunit.console.exe tests/bin/Tests.dll -parallel none -noshadow "$@" | tee tests/bin/results.txt
rc=${PIPESTATUS[0]}
summary=$(grep -E 'Total: [0-9]+' tests/bin/results.txt | tail -n 1)
total=$(echo "$summary" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(echo "$summary" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$summary" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
skipped=$(echo "$summary" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
echo "$((${total:-0} - ${failed:-0} - ${skipped:-0})) passed, $((${failed:-0} + ${errors:-0})) failed"
exit "$rc"
