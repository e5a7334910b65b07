#!/usr/bin/env bash
# Builds everything, starts the site (build/site.sh) and runs the tests against it.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build CallCenter.slnx -nologo -v q
export SITE_URL="http://127.0.0.1:${PORT:-8080}/CallCenter/"
bash build/site.sh start
trap 'bash build/site.sh stop' EXIT
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
set +e
mono "$runner" tests/CallCenter.Tests/bin/CallCenter.Tests.dll -noshadow -parallel none | tee /tmp/callcenter-tests.log
rc=${PIPESTATUS[0]}
set -e
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' /tmp/callcenter-tests.log | tail -1 |
  while read -r total errors failed skipped; do echo "$((total - failed - errors - skipped)) passed, $((failed + errors)) failed, $skipped skipped"; done
exit $rc
