#!/bin/bash
# Builds the plug-in, the stand-in host and the tests, then runs the tests under Mono and Xvfb.
set -eo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/EzTests.vbproj -nologo -v q
status=0
MONO_IOMAP=all timeout 600 xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/bin/Debug/net48/EzTests.dll -parallel none -noshadow -xml tests/results.xml || status=$?
sed -n 's/.*<assembly [^>]* passed="\([0-9]*\)" failed="\([0-9]*\)".*/\1 passed, \2 failed/p' tests/results.xml
exit $status
