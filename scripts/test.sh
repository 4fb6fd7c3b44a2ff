#!/bin/sh
# Builds WelvoFen and its tests and runs them all: sh scripts/test.sh
. "$(cd "$(dirname "$0")" && pwd)/env.sh"
dotnet test "$root/tests/WelvoFen.Tests/WelvoFen.Tests.vbproj" -nologo "$@"
