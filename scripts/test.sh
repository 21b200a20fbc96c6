#!/usr/bin/env bash
# The README's test command: installs what is needed, builds everything, starts the whole program
# (scripts/start.sh) and runs the tests under Mono against it.
set -e
cd "$(dirname "$0")/.."
bash scripts/install.sh
bash scripts/build.sh
bash scripts/start.sh
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/*/tools/net472 | tail -1)
set +e
MONO_IOMAP=all mono "$runner/xunit.console.exe" tests/bin/Debug/net48/tests.dll | tee /tmp/xunit.out
rc=${PIPESTATUS[0]}
# The plain closing line: passed = total - failed - errors - skipped.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/xunit.out |
  awk '{t+=$1; e+=$2; f+=$3; s+=$4} END {print "tests: " t-e-f-s " passed, " f+e " failed, " s " skipped"}'
exit $rc
