#!/usr/bin/env bash
# Installs what is missing, starts the stand-in hosts (a fresh MariaDB for the tests on port 3317),
# builds the program and its tests, and runs them under Mono inside Xvfb. Arguments go to the
# xunit console runner (e.g. -class Trader.Tests.SalesTests).
set -uo pipefail
cd "$(dirname "$0")/.."
need=""
for p in mono-complete xvfb xauth mariadb-server cups printer-driver-cups-pdf; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null || exit 1
fi
export TRADER_DB_PORT=${TRADER_DB_PORT:-3317} TRADER_DB_DIR=${TRADER_DB_DIR:-/tmp/trader-test-db} TRADER_DB_FRESH=1
bash stubs/start-hosts.sh || exit 1
dotnet build tests/Trader.Tests.vbproj -nologo -v q || exit 1
cp -n "$HOME"/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* tests/bin/
export MONO_IOMAP=all
out=$(mktemp)
timeout 1800 xvfb-run -a mono tests/bin/xunit.console.exe tests/bin/Trader.Tests.dll -parallel none -noshadow "$@" 2>&1 | tee "$out"
total=$(grep -o 'Total: [0-9]*' "$out" | tail -1 | grep -o '[0-9]*')
failed=$(grep -o 'Failed: [0-9]*' "$out" | tail -1 | grep -o '[0-9]*')
errors=$(grep -o 'Errors: [0-9]*' "$out" | tail -1 | grep -o '[0-9]*')
skipped=$(grep -o 'Skipped: [0-9]*' "$out" | tail -1 | grep -o '[0-9]*')
rm -f "$out"
[ -n "$total" ] || { echo "0 passed, 1 failed"; exit 1; }
failed=$((failed + errors))
echo "$((total - failed - skipped)) passed, $failed failed, $skipped skipped"
[ "$failed" -eq 0 ] && [ "$total" -gt 0 ]
