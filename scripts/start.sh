#!/usr/bin/env bash
# Starts a program as a user starts it here:  scripts/start.sh AsWindowsExit|AsProcessGet [switches]
# It needs a display (DISPLAY set, or run it under xvfb-run).
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
name=${1:?usage: start.sh AsWindowsExit|AsProcessGet [switches]}
shift
case $name in
    AsWindowsExit) folder=001_AsWindowsExit/src ;;
    AsProcessGet) folder=002_AsProcessGet/src ;;
    *) echo "start.sh: no program $name" >&2; exit 2 ;;
esac
"$root/scripts/build.sh" >/dev/null
cd "$root/$folder/bin/Debug/net48"
. "$root/scripts/env.sh" "$name"
exec mono ".\\$name.exe" "$@"
