#!/usr/bin/env bash
# Starts the servers (services.sh), builds the program and its tests, and runs the tests under Xvfb
# with the settings that the README's start command uses.
set -euo pipefail
cd "$(dirname "$0")/.."
bash services.sh
dotnet build tests -v q -nologo
export MYSQL_HOST=127.0.0.1 PG_HOST=127.0.0.1 MES_API_URL=http://127.0.0.1:3030/ LANG=ko_KR.UTF-8 MONO_IOMAP=all
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net462/xunit.console.exe"
xvfb-run -a -s "-screen 0 1920x1080x24" mono "$runner" \
  tests/bin/Debug/net48/StateComparision.Tests.dll -parallel none -noshadow "$@" | tee /tmp/xunit.out
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/xunit.out |
  tail -1 | { read -r total errors failed skipped; echo "tests: $((total - failed - skipped)) passed, $failed failed, $skipped skipped"; [ "$failed" = 0 ] && [ "$errors" = 0 ]; }
