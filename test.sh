#!/usr/bin/env bash
# Starts the site (./start.sh) on a fresh database, runs the tests in tests/ under Mono and stops what it
# started. Exits non-zero on any failure. Settings: TEST_PORT (8090), TEST_FASTCGI_PORT (9090).
set -euo pipefail
cd "$(dirname "$0")"
export PORT=${TEST_PORT:-8090} FASTCGI_PORT=${TEST_FASTCGI_PORT:-9090} RUN_DIR=.run/test FRESH=1
./start.sh &
site=$!
trap 'kill $site 2>/dev/null; wait $site 2>/dev/null || true' EXIT
export SITE_URL=http://127.0.0.1:$PORT
until curl -sf -o /dev/null "$SITE_URL/Login.aspx"; do
    kill -0 $site 2>/dev/null || { echo "start.sh stopped before the site answered" >&2; exit 1; }
    sleep 1
done
dotnet build tests/Tests.vbproj
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Tests.dll
