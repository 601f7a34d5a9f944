#!/usr/bin/env bash
# Builds both parts and runs all their tests under Mono (under Xvfb when no display is set).
# Ends with a line "N passed, N failed"; exits non-zero when a build or a test fails.
cd "$(dirname "$0")" || exit 1
export MONO_IOMAP=all
dotnet build -nologo -v q 001_ConfigurationExplorer/tests/ConfigurationExplorer.Tests.vbproj || exit 1
dotnet build -nologo -v q 002_TelerikWinControlsRadControlSpy/tests/RadControlSpy.Tests.csproj || exit 1
dotnet build -nologo -v q 002_TelerikWinControlsRadControlSpy/example/RadControlSpyExample.csproj || exit 1

packages=$(dotnet nuget locals global-packages -l | sed -n 's/^global-packages: *//p' | sed 's#/*$##')
xunit="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
run=""
[ -z "${DISPLAY:-}" ] && run="xvfb-run -a"
# The tests' settings go to a profile of their own.
profile=$(mktemp -d)

passed=0 failed=0 status=0
for dll in 001_ConfigurationExplorer/tests/bin/Debug/net48/ConfigurationExplorer.Tests.dll \
           002_TelerikWinControlsRadControlSpy/tests/bin/Debug/net48/RadControlSpy.Tests.dll; do
    out=$(HOME="$profile" $run mono "$xunit" "$dll" 2>&1) || status=1
    echo "$out"
    line=$(echo "$out" | grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+" | tail -1)
    if [ -z "$line" ]; then status=1; continue; fi
    read -r total errors fails skipped <<<"$(echo "$line" | sed -E 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/')"
    passed=$((passed + total - errors - fails - skipped))
    failed=$((failed + errors + fails))
done
rm -rf "$profile"
[ "$passed" -gt 0 ] || status=1
[ "$failed" -eq 0 ] || status=1
echo "$passed passed, $failed failed"
exit $status
