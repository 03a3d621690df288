#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono from the tests' output folder
# (the program finds its bundled files beside itself) in a new home folder, so that the user's
# own profile and registry stay untouched.
set -e
here=$(cd "$(dirname "$0")" && pwd)
out="$here/tests/bin/Debug/net48"
dotnet build "$here/tests/timer.Tests.vbproj"
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
cp -n "$packages"/xunit.runner.console/2.9.3/tools/net48/* "$out/"
export HOME=$(mktemp -d)
# Mono's Windows Forms can crash on its way out, after the run, when a picture that was loading
# calls back into the closed display: the results file, not the exit code, tells the outcome.
rm -f "$out/results.xml"
timeout 900 "$here/start.sh" mono "$out/xunit.console.exe" "$out/timer.Tests.dll" -parallel none -noappdomain -xml "$out/results.xml" "$@" || true
grep -q '<assembly .* failed="0" .*errors="0"' "$out/results.xml"
