#!/bin/bash
# Builds PinNotes and its Windows API stand-ins, then starts it as a user would: under Mono,
# in Xvfb when there is no display, with CUPS and its PDF printer running.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build -nologo -v q src/PinNotes.vbproj
bash stubs/build.sh src/bin/Debug
bash printer.sh
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    export DISPLAY=:99
    for i in $(seq 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.2; done
fi
cd src/bin/Debug
# Mono's runtime under the name PinNotes, so that the process list shows PinNotes as on Windows.
[ -e PinNotes ] || cp "$(readlink -f "$(command -v mono)")" PinNotes
exec ./PinNotes PinNotes.exe "$@"
