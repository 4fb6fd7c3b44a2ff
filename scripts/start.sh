#!/bin/sh
# Starts WelvoFen, optionally with a project file: sh scripts/start.sh [song.Bsp]
. "$(cd "$(dirname "$0")" && pwd)/env.sh"
dotnet build "$root/src/WelvoFen.vbproj" -nologo -v q -o "$root/src/bin/run" >/dev/null || exit 1
exec mono "$root/src/bin/run/WelvoFen.exe" "$@"
