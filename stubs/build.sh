#!/bin/bash
# Builds stubs/winapi.c (stand-ins for the Windows kernel32/shell32/shlwapi
# functions PinNotes calls) into OUTDIR, once per library name that Mono 6.8
# probes for the VB "Declare ... Lib" names:
#   Lib "kernel32"     -> libkernel32.so
#   Lib "Shell32.dll"  -> libShell32.so   (names are case-sensitive)
#   Lib "shell32.dll"  -> libshell32.so
#   Lib "shlwapi.dll"  -> libshlwapi.so
# Lib "kernel32.dll" is sent by Mono's system dllmap (/etc/mono/config) to
# "__Internal"; src/App.config maps it back to libkernel32.so.
# Plain copies, not symlinks, so OUTDIR can be moved anywhere.
# Usage: bash stubs/build.sh OUTDIR
set -euo pipefail
out=${1:?usage: bash stubs/build.sh OUTDIR}
here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
mkdir -p "$out"
gcc -shared -fPIC -O2 -o "$out/libkernel32.so" "$here/winapi.c"
for name in libShell32.so libshell32.so libshlwapi.so; do
    cp -f "$out/libkernel32.so" "$out/$name"
done
