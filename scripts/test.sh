#!/usr/bin/env bash
# Builds both programs and the tests, then runs every test under Xvfb.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
"$root/scripts/build.sh" tests/AsTests/AsTests.vbproj
cd "$root/tests/AsTests/bin/Debug/net48"
# The tests write settings, logs and Desktop files: they get a home of their own.
export HOME=$(mktemp -d)
. "$root/scripts/env.sh" AsTests
xvfb-run -a -s "-screen 0 1280x1024x24" mono '.\AsTests.exe'
