#!/bin/sh
# Builds WelvoFen and its tests and runs them all: sh scripts/test.sh
. "$(cd "$(dirname "$0")" && pwd)/env.sh"
# The tests run with a home of their own, so the program's settings in the user's registry
# (~/.mono/registry) stay as they were; dotnet and NuGet keep using the user's folders.
export DOTNET_CLI_HOME="${DOTNET_CLI_HOME:-$HOME}" NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
HOME=$(mktemp -d) && trap 'rm -rf "$HOME"' EXIT
sh "$root/stubs/registry-setup.sh"
dotnet test "$root/tests/WelvoFen.Tests/WelvoFen.Tests.vbproj" -nologo "$@"
