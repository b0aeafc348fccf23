#!/bin/sh
# Builds every part and runs all the tests under Mono. Needs a display (Xvfb: DISPLAY=:99).
set -e
cd "$(dirname "$0")"
dotnet build SignaturePads.sln
export MONO_IOMAP=all
status=0
for tests in CSharpTests VBTests; do
  folder=tests/$tests/bin/Debug/net48
  timeout 1200 mono $folder/xunit.console.exe $folder/$tests.dll -noshadow || status=1
done
exit $status
