#!/usr/bin/env bash
# Stand-in for the Windows desktop that the programs run on: builds libuser32.so from user32.c
# when it is missing, creates the registry keys that every Windows profile has and the programs
# open without creating (in Mono's registry files under $HOME), and runs COMMAND with the library
# on LD_LIBRARY_PATH.
# Usage: stubs/windows.sh COMMAND...
set -e
here=$(cd "$(dirname "$0")" && pwd)
[ -f "$here/libuser32.so" ] || gcc -shared -fPIC -o "$here/libuser32.so" "$here/user32.c"
registry="$HOME/.mono/registry/CurrentUser"
mkdir -p "$registry/control panel/desktop" "$registry/software/microsoft/windows/currentversion/run"
export LD_LIBRARY_PATH="$here${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
exec "$@"
