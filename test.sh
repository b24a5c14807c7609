#!/usr/bin/env bash
# Builds the program, its stand-ins and tests, then runs the tests under Mono on Xvfb
# against the board stand-in, which the tests start where http_proxy points. A hang fails the run.
set -e
cd "$(dirname "$0")"
dotnet build tests/Manny3.Tests.vbproj --nologo -v q
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe)
cd tests/bin/Debug/net48
MONO_IOMAP=all http_proxy=http://127.0.0.1:${TEST_BOARD_PORT:-18081} \
  timeout 900 xvfb-run -a mono "$runner" Manny3.Tests.dll -noappdomain -parallel none
