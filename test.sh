#!/bin/bash
# Builds every part and runs every test project under Mono and Xvfb; the last line counts them.
set -o pipefail
cd "$(dirname "$0")"
bash build.sh || exit 1
export MONO_IOMAP=all
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
# The tests write settings to the registry, which Mono keeps under $HOME: give them their own.
home=$(mktemp -d)
# One display for the whole run, used once its socket is there.
display=99
while [ -e /tmp/.X$display-lock ]; do display=$((display + 1)); done
rm -f /tmp/.X11-unix/X$display
Xvfb :$display -screen 0 1280x1024x24 -nolisten tcp > /dev/null 2>&1 &
xvfb=$!
trap 'kill $xvfb; wait $xvfb' EXIT
for i in $(seq 100); do [ -e /tmp/.X11-unix/X$display ] && break; sleep 0.1; done
export DISPLAY=:$display
passed=0; failed=0; status=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
    # Xvfb now and then refuses a connection; a run that could not open the display is run again.
    for try in 1 2 3; do
        out=$(HOME=$home timeout 600 mono "$runner" "$dll" -noshadow 2>&1)
        result=$?
        echo "$out" | grep -q "Could not open display" || break
    done
    [ $result -eq 0 ] || status=1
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
