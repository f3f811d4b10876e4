#!/usr/bin/env bash
# Starts daldavia under Mono with the Windows API stand-in (winapi.c), built beside this script.
set -e
here=$(cd "$(dirname "$0")" && pwd)
for dll in kernel32 advapi32 user32; do cc -shared -fPIC -o "$here/lib$dll.so" "$here/winapi.c"; done
dotnet build "$here/../src/daldavia.vbproj" -v q -nologo
LD_LIBRARY_PATH="$here" exec mono "$here/../src/bin/Debug/net48/daldavia.exe" "$@"
