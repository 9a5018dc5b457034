#!/usr/bin/env bash
# Builds the whole solution, loads the database afresh, starts the site, runs every test and stops what it
# started; ends with "N passed, N failed".
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
dotnet build Esperanto.slnx -nologo -v quiet
# MariaDB is stopped at the end when this script started it.
admin=(mariadb-admin --socket="${ESPERANTO_DB_DIR:-/tmp/esperanto-mariadb}/mariadb.sock" -uroot)
"${admin[@]}" ping >/dev/null 2>&1 && started=false || started=true
trap 'bash scripts/start.sh stop; ! $started || "${admin[@]}" shutdown' EXIT
bash scripts/db.sh
bash scripts/start.sh
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
set +e
mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/Esperanto.Tests/bin/Debug/net48/Esperanto.Tests.dll -noshadow | tee /tmp/esperanto-tests.log
set -e
summary=$(grep -E 'Total: [0-9]+' /tmp/esperanto-tests.log | tail -n 1)
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
num() { echo "$summary" | sed -E "s/.*$1: ([0-9]+).*/\1/"; }
failed=$(( $(num Failed) + $(num Errors) ))
echo "$(( $(num Total) - failed - $(num Skipped) )) passed, $failed failed"
[ "$failed" -eq 0 ]
