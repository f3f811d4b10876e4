#!/usr/bin/env bash
# Starts daldavia under Mono with the Windows API stand-in (winapi.c), built beside this script.
set -e
here=$(cd "$(dirname "$0")" && pwd)
cc -shared -fPIC -o "$here/libuser32.so" "$here/winapi.c"
for dll in kernel32 advapi32; do ln -sf libuser32.so "$here/lib$dll.so"; done
dotnet build "$here/../src/daldavia.vbproj" -v q -nologo
LD_LIBRARY_PATH="$here" exec mono "$here/../src/bin/Debug/net48/daldavia.exe" "$@"
