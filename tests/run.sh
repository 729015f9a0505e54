#!/usr/bin/env bash
# Builds the program, its stand-ins and its tests, then runs each test under Mono in a process of
# its own, with a home folder of its own for the settings and the registry, on a virtual display
# with a window manager (minimizing needs one). Ends with the line "N passed, N failed".
cd "$(dirname "$0")/ezXtract.Tests" || exit 1
dotnet build -nologo -v q || exit 1
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
passed=0 failed=0
# Mono's Windows Forms now and then fails a window at random (seen: a crash in libgdiplus, a
# handle added twice), so a failed test is run once more; a broken job fails both times.
run() {
    (cd bin/Debug/net48 && HOME=$(mktemp -d) MONO_IOMAP=all timeout -k 10 180 xvfb-run -a -s "-screen 0 1024x768x24" \
        sh -c 'openbox & sleep 1; mono "$0" ezXtract.Tests.dll -noshadow -method "*.$1"' "$runner" "$1" 2>&1)
}
for test in $(grep -h -A1 '<Fact>' *.vb | grep -oP 'Sub \K\w+'); do
    out=$(run "$test")
    echo "$out" | grep -q 'Total: 1, Errors: 0, Failed: 0, Skipped: 0' || out=$(run "$test")
    if echo "$out" | grep -q 'Total: 1, Errors: 0, Failed: 0, Skipped: 0'; then
        passed=$((passed + 1)); echo "PASS $test"
    else
        failed=$((failed + 1)); echo "FAIL $test"; echo "$out" | grep -vE '^ALSA|^\s+at (System|Xunit|\(wrapper)'
    fi
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ]
