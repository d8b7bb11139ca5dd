#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono and Xvfb.
set -u
cd "$(dirname "$0")/.."
dotnet build tests/JALRORIA.Tests -nologo -v q || exit 1
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)/xunit.console.exe
out=tests/JALRORIA.Tests/bin/Debug/net48
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" "$out/JALRORIA.Tests.dll" -noshadow -xml "$out/results.xml"; rc=$?
if [ -f "$out/results.xml" ]; then
  total=$(grep -o 'total="[0-9]*"' "$out/results.xml" | head -1 | grep -o '[0-9]*')
  failed=$(grep -o 'failed="[0-9]*"' "$out/results.xml" | head -1 | grep -o '[0-9]*')
  errors=$(grep -o 'errors="[0-9]*"' "$out/results.xml" | head -1 | grep -o '[0-9]*')
  skipped=$(grep -o 'skipped="[0-9]*"' "$out/results.xml" | head -1 | grep -o '[0-9]*')
  echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
else
  echo "0 passed, 1 failed"; rc=1
fi
exit $rc
