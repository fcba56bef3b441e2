#!/bin/sh
# Builds both programs, the stand-in library of stubs/ and the tests, then runs each program's tests under Xvfb.
set -e
cd "$(dirname "$0")"
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
for program in 001_WindowsApplication1 002_WindowsApplication1; do
  dotnet build "$program/tests"
  xvfb-run -a mono "$runner" "$program/tests/bin/Debug/net48/WindowsApplication1.Tests.dll" -noshadow
done
