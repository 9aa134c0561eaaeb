#!/usr/bin/env bash
# Builds the solution, starts the services the tests use (PostgreSQL with db/, the SQL Server stand-in,
# searchd with the product indexes), runs the tests under Mono and stops what it started. The last line is "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build ValvadexNetstore.slnx -nologo -v q >build.log 2>&1 || { grep -E "error" build.log | sort -u | head -50; echo "0 passed, 1 failed"; exit 1; }
source scripts/services.sh
source scripts/pop3.sh
source scripts/sphinx.sh
trap 'stop_pop3; stop_searchd; stop_services; rm -rf "${NETSTORE_SPHINX_DIR:-}"' EXIT
start_postgres && load_db && start_standin && start_searchd || { echo "0 passed, 1 failed"; exit 1; }
config=tests/bin/Debug/net48/Valvadex.Netstore.Tests.dll.config
sed -i "s/127\.0\.0\.1,[0-9]*;/127.0.0.1,$NETSTORE_TDS_PORT;/" "$config"
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
# POP3 server for Common's Pop3Mail test; stopped by its pid whenever this script ends.
start_pop3 || echo "POP3 server not started; the Pop3Mail test will fail" >&2
mono "$runner" tests/bin/Debug/net48/Valvadex.Netstore.Tests.dll -noshadow -parallel none | tee test.log
rc=${PIPESTATUS[0]}
total=$(grep -oE "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" test.log | tail -1)
t=$(echo "$total" | sed -E 's/Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+)/\1/')
e=$(echo "$total" | sed -E 's/Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+)/\2/')
f=$(echo "$total" | sed -E 's/Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+)/\3/')
[ -n "$total" ] || { t=0; e=1; f=0; }
echo "$((t - f)) passed, $((f + e)) failed"
[ "$rc" -eq 0 ] && [ "$((f + e))" -eq 0 ]
