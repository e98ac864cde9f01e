#!/usr/bin/env bash
# Starts the program here: the servers it needs (services.sh), then the net48 build under Mono with
# Korean dates, its three server settings at this machine, and Xvfb where there is no display.
set -euo pipefail
cd "$(dirname "$0")"
bash services.sh
dotnet build src -c Release -v q -nologo >/dev/null
export MYSQL_HOST=127.0.0.1 PG_HOST=127.0.0.1 MES_API_URL=http://127.0.0.1:3030/ LANG=ko_KR.UTF-8 MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
  exec mono src/bin/Release/net48/StateComparisionVer100.exe
else
  exec xvfb-run -a -s "-screen 0 1920x1080x24" mono src/bin/Release/net48/StateComparisionVer100.exe
fi
