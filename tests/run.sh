#!/usr/bin/env bash
# Builds the solution and runs the xunit tests under Mono and Xvfb; extra arguments go to xunit.console
# (e.g. -method "*Rain*"). Ends with "N passed, N failed".
cd "$(dirname "$0")/.." || exit 1
dotnet build SelroTra.sln -nologo -clp:ErrorsOnly || exit 1
# The runner sits beside the tests, so the program's start path (its folder) is the tests' bin folder,
# and a fresh HOME gives the program default settings.
cp "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/* tests/bin/Debug/net48/
home=$(mktemp -d)
out=$(HOME="$home" MONO_IOMAP=all xvfb-run -a mono tests/bin/Debug/net48/xunit.console.exe tests/bin/Debug/net48/ZmanimTests.dll -noshadow "$@" 2>&1)
rc=$?
rm -rf "$home"
echo "$out"
sum=$(echo "$out" | grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' | tail -1)
read -r total errors failed skipped <<<"$(echo "$sum" | grep -oE '[0-9]+' | tr '\n' ' ')"
echo "$(( ${total:-0} - ${failed:-0} - ${skipped:-0} )) passed, $(( ${failed:-0} + ${errors:-0} )) failed"
[ -n "$sum" ] && [ "$rc" -eq 0 ]
