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
mkdir -p "$HOME/Desktop"
cd "$root/$folder/bin/Debug/net48"
# A link named as the program is started lets Mono report the program's own process name.
ln -sf "$name.exe" ".\\$name.exe"
export LANG=ja_JP.UTF-8 PATH="$root/stubs:$PATH" LD_LIBRARY_PATH="$root/stubs/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all
exec mono ".\\$name.exe" "$@"
