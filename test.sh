#!/bin/bash
# Builds every part and runs every test project under Mono and Xvfb; the last line counts them.
set -o pipefail
cd "$(dirname "$0")"
bash build.sh || exit 1
export MONO_IOMAP=all
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
# The tests write settings to the registry, which Mono keeps under $HOME: give them their own.
home=$(mktemp -d)
passed=0; failed=0; status=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
    out=$(HOME=$home xvfb-run -a mono "$runner" "$dll" -noshadow 2>&1) || status=1
    # The programs' own console lines are left out; the runner's lines are indented.
    echo "$out" | grep -E '^(\s|=== |.?.?.?xUnit)'
    line=$(echo "$out" | grep -E '^ *[^ ]+ +Total: ' | tail -1)
    [ -z "$line" ] && { status=1; continue; }
    total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
    errors=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
    fails=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
    skipped=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
    passed=$((passed + total - fails - skipped))
    failed=$((failed + fails + errors))
done
echo "$passed passed, $failed failed"
[ $status -eq 0 ] && [ $failed -eq 0 ]
