#!/usr/bin/env bash
# The README's test command: builds every part, then runs the tests under Mono and Xvfb (with a window
# manager) and a fresh settings store, and ends with the line "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
dotnet build PolygonRemote.slnx -nologo -v q -clp:ErrorsOnly || exit 1
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
out=$(mktemp -d)
# A window manager, as on a desktop: without one no form is ever activated.
HOME=$out MONO_IOMAP=all timeout 1800 xvfb-run -a -s "-screen 0 1280x1024x24" bash -c "openbox & sleep 1; \
  mono '$runner' tests/PolygonRemote.Tests/bin/Debug/net48/PolygonRemote.Tests.dll -noshadow -xml '$out/results.xml'"
code=$?
passed=$(grep -o -m1 'passed="[0-9]*"' "$out/results.xml" | grep -o '[0-9]*')
failed=$(grep -o -m1 'failed="[0-9]*"' "$out/results.xml" | grep -o '[0-9]*')
echo "${passed:-0} passed, ${failed:-0} failed"
exit $code
