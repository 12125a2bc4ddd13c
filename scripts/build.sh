#!/usr/bin/env bash
# Builds the Windows stand-ins in stubs/ and both programs.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
mkdir -p "$root/stubs/lib"
gcc -shared -fPIC -Wall -O2 -o "$root/stubs/lib/libuser32.so" "$root/stubs/win32.c"
ln -sf libuser32.so "$root/stubs/lib/libadvapi32.so"
for project in 001_AsWindowsExit/src/AsWindowsExit.vbproj 002_AsProcessGet/src/AsProcessGet.vbproj "$@"; do
    dotnet build -nologo -v q "$root/$project"
done
