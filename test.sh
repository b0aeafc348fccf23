#!/bin/sh
# Builds every part and runs all the tests under Mono. Needs a display (Xvfb: DISPLAY=:99).
set -e
cd "$(dirname "$0")"
dotnet build SignaturePads.sln
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
export MONO_IOMAP=all
mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/CSharpTests/bin/Debug/net48/CSharpTests.dll tests/VBTests/bin/Debug/net48/VBTests.dll -noshadow
