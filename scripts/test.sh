#!/usr/bin/env bash
# Builds both programs and the tests, then runs every test under Xvfb.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
"$root/scripts/build.sh" tests/AsTests/AsTests.vbproj
cd "$root/tests/AsTests/bin/Debug/net48"
ln -sf AsTests.exe '.\AsTests.exe'
# The tests write settings, logs and Desktop files: they get a home of their own.
export HOME=$(mktemp -d) LANG=ja_JP.UTF-8 PATH="$root/stubs:$PATH" LD_LIBRARY_PATH="$root/stubs/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all
mkdir -p "$HOME/Desktop"
xvfb-run -a -s "-screen 0 1280x1024x24" mono '.\AsTests.exe'
