#!/usr/bin/env bash
# Builds the solution and runs the xunit tests under Mono and Xvfb; extra arguments go to xunit.console
# (e.g. -method "*Rain*"). Ends with "N passed, N failed".
cd "$(dirname "$0")/.." || exit 1
dotnet build SelroTra.sln -nologo -clp:ErrorsOnly || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
out=$(MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/ZmanimTests.dll -noshadow "$@" 2>&1)
rc=$?
echo "$out"
sum=$(echo "$out" | grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' | tail -1)
read -r total errors failed skipped <<<"$(echo "$sum" | grep -oE '[0-9]+' | tr '\n' ' ')"
echo "$(( ${total:-0} - ${failed:-0} - ${skipped:-0} )) passed, $(( ${failed:-0} + ${errors:-0} )) failed"
[ -n "$sum" ] && [ "$rc" -eq 0 ]
