#!/usr/bin/env bash
# Builds the whole solution, then runs the VB tests under Mono inside Xvfb.
# Prints the closing line "N passed, N failed"; exits non-zero when the build or a test fails.
set -u
cd "$(dirname "$0")/.."
dotnet build HSMEditor.slnx -nologo -v q || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
export MONO_IOMAP=all
# A fresh home each run: the program keeps window sizes and options in the (Mono) registry under it.
# A run that ends with no results (the X server failed to start, or the run hung) is tried once more.
for attempt in 1 2; do
  rm -f bin/tests.xml
  HOME=$(mktemp -d) timeout 600 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" bin/HSMEditor.Tests.dll -noshadow -parallel none -xml bin/tests.xml
  rc=$?
  [ -s bin/tests.xml ] && break
done
total=$(grep -o 'total="[0-9]*"' bin/tests.xml 2>/dev/null | head -1 | tr -dc 0-9)
failed=$(grep -o 'failed="[0-9]*"' bin/tests.xml 2>/dev/null | head -1 | tr -dc 0-9)
skipped=$(grep -o 'skipped="[0-9]*"' bin/tests.xml 2>/dev/null | head -1 | tr -dc 0-9)
echo "$(( ${total:-0} - ${failed:-0} - ${skipped:-0} )) passed, ${failed:-0} failed"
[ "$rc" = 0 ] && [ "${total:-0}" -gt 0 ]
