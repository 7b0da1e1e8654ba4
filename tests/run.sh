#!/bin/bash
# Builds both programs and their test projects, runs the tests under Mono inside Xvfb
# and ends by printing "N passed, N failed" alone on a line.
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
passed=0; failed=0; status=0
for t in ProfitTests DoctorTests; do
    dotnet build "tests/$t/$t.vbproj" -v q -nologo || { status=1; continue; }
    out="tests/$t/bin/Debug"
    rm -f "$out/$t.xml"
    (cd "$out" && xvfb-run -a timeout -k 20 1200 mono xunit.console.exe "$t.dll" -noshadow -noappdomain -xml "$t.xml")
    rc=$?
    if [ ! -f "$out/$t.xml" ]; then
        # No results at all: the Mono runtime itself crashed (a native fault under Windows Forms on X11),
        # not a test. Such a run is made once more.
        echo "$t: the test runner crashed before it wrote its results; running $t again"
        (cd "$out" && xvfb-run -a timeout -k 20 1200 mono xunit.console.exe "$t.dll" -noshadow -noappdomain -xml "$t.xml")
        rc=$?
    fi
    # A runner that hangs in Mono's shutdown (freeing its fonts) after writing its results is stopped by the
    # timeout above; those results count.
    { [ "$rc" = 124 ] || [ "$rc" = 137 ]; } && [ -f "$out/$t.xml" ] && rc=0
    [ "$rc" = 0 ] || status=1
    [ -f "$out/$t.xml" ] || { echo "$t: no results"; failed=$((failed + 1)); }
    if [ -f "$out/$t.xml" ]; then
        passed=$((passed + $(grep -o '<assembly [^>]*' "$out/$t.xml" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')))
        failed=$((failed + $(grep -o '<assembly [^>]*' "$out/$t.xml" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')))
    fi
done
echo "$passed passed, $failed failed"
[ "$status" = 0 ] && [ "$failed" = 0 ]
