#!/usr/bin/env bash
# Builds the whole solution, then runs the VB tests under Mono inside Xvfb.
# Prints the closing line "N passed, N failed"; exits non-zero when the build or a test fails.
set -u
cd "$(dirname "$0")/.."
dotnet build HSMEditor.slnx -nologo -v q || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
export MONO_IOMAP=all
# A fresh home each run: the program keeps window sizes and options in the (Mono) registry under it.
# Xvfb names its display on fd 3 once it accepts connections; local clients need no cookie.
# A run that ends with no results, or could not open the display, is tried once more.
for attempt in 1 2; do
  rm -f bin/tests.xml bin/display
  Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp 3>bin/display 2>/dev/null &
  xvfb=$!
  for i in $(seq 100); do [ -s bin/display ] && break; sleep 0.1; done
  DISPLAY=:$(head -1 bin/display) HOME=$(mktemp -d) timeout 600 mono "$runner" bin/HSMEditor.Tests.dll -noshadow -parallel none -xml bin/tests.xml
  rc=$?
  kill $xvfb; wait $xvfb 2>/dev/null
  [ -s bin/tests.xml ] && ! grep -q 'Could not open display' bin/tests.xml && break
done
total=$(grep -o 'total="[0-9]*"' bin/tests.xml 2>/dev/null | head -1 | tr -dc 0-9)
failed=$(grep -o 'failed="[0-9]*"' bin/tests.xml 2>/dev/null | head -1 | tr -dc 0-9)
skipped=$(grep -o 'skipped="[0-9]*"' bin/tests.xml 2>/dev/null | head -1 | tr -dc 0-9)
echo "$(( ${total:-0} - ${failed:-0} - ${skipped:-0} )) passed, ${failed:-0} failed"
[ "$rc" = 0 ] && [ "${total:-0}" -gt 0 ]
