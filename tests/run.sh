#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual X screen (the
# tests give the program a working folder of its own). Last line: N passed, N failed.
set -u
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/tests/Tests.vbproj" -nologo -v q || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
work=$(mktemp -d)
cd "$work" || exit 1
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1400x950x24" \
    mono "$runner" "$root/tests/bin/Debug/net48/Tests.dll" -parallel none -noappdomain | tee "$work/log"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$work/log" |
    while read -r total errors failed skipped; do
        echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"
    done
exit "$rc"
