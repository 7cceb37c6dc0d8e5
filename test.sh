#!/usr/bin/env bash
# Builds both parts and the tests, loads the local databases, runs every test.
set -euo pipefail
cd "$(dirname "$0")"
bash 002_Main/sql/setup.sh
dotnet build tests/Main.Tests/Main.Tests.vbproj -nologo -v q
dotnet build stubs/BioStar/BioStar.vbproj -nologo -v q
export LANG=es_ES.UTF-8 MONO_IOMAP=all
# The runner runs from the test output, so the program's folder (templates, help, report) is that one.
out=tests/Main.Tests/bin/Debug/net48
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/* "$out"/
set +e
timeout 1800 xvfb-run -a mono "$out"/xunit.console.exe "$out"/Main.Tests.dll -noappdomain -parallel none | tee /tmp/xunit.out
rc=${PIPESTATUS[0]}
set -e
# The plain closing line: N passed, N failed.
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' /tmp/xunit.out | tail -1 |
  awk '{ printf "%d passed, %d failed, %d skipped\n", $1-$3-$4, $3+$2, $4 }'
exit $rc
