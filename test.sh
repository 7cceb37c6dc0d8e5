#!/usr/bin/env bash
# Builds both parts and the tests, loads the local databases, runs every test.
set -euo pipefail
cd "$(dirname "$0")"
bash 002_Main/sql/setup.sh
dotnet build tests/Main.Tests/Main.Tests.vbproj -nologo -v q
export LANG=es_ES.UTF-8 MONO_IOMAP=all
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
set +e
xvfb-run -a mono "$runner" tests/Main.Tests/bin/Debug/net48/Main.Tests.dll -noappdomain | tee /tmp/xunit.out
rc=${PIPESTATUS[0]}
set -e
# The plain closing line: N passed, N failed.
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' /tmp/xunit.out | tail -1 |
  awk '{ printf "%d passed, %d failed, %d skipped\n", $1-$3-$4, $3+$2, $4 }'
exit $rc
