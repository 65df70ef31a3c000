#!/bin/bash
# Builds PinNotes, its Windows API stand-ins and the tests, then runs the tests under Mono
# (in Xvfb when there is no display). Ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build -nologo -v q src/PinNotes.vbproj || exit 1
dotnet build -nologo -v q tests/PinNotes.Tests.vbproj || exit 1
bash stubs/build.sh src/bin/Debug && bash stubs/build.sh tests/bin || exit 1
bash printer.sh
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 & xvfb=$!
    export DISPLAY=:97
    for i in $(seq 50); do [ -e /tmp/.X11-unix/X97 ] && break; sleep 0.2; done
fi
timeout 1500 mono tests/bin/runner/nunit3-console.exe tests/bin/PinNotes.Tests.dll --inprocess --noresult --noheader "$@" | tee tests/bin/tests.log
rc=${PIPESTATUS[0]}
[ -n "${xvfb:-}" ] && kill $xvfb
summary=$(grep -m1 "Test Count:" tests/bin/tests.log)
passed=$(sed -n 's/.*Passed: \([0-9]*\).*/\1/p' <<<"$summary")
failed=$(sed -n 's/.*Failed: \([0-9]*\).*/\1/p' <<<"$summary")
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$rc" -eq 0 ] && [ -n "$summary" ]
