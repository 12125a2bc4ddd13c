# Sourced by start.sh and test.sh: how the programs run here. Mono finds the stand-ins of
# stubs/ on PATH and LD_LIBRARY_PATH, maps the code's backslash paths, and the programs run in
# the Japanese locale they read dates in; their logs go to the Desktop.
export LANG=ja_JP.UTF-8 PATH="$root/stubs:$PATH" LD_LIBRARY_PATH="$root/stubs/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all
# Windows sets UserName for the log headers and file names; here it is the login name.
export UserName="${UserName:-$(id -un)}"
mkdir -p "$HOME/Desktop"
# A link named as the program is started lets Mono report the program's own process name.
ln -sf "$1.exe" ".\\$1.exe"
