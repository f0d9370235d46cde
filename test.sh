#!/usr/bin/env bash
# Builds everything, starts the site with ./start.sh on a new database (RUN_DIR=/tmp/upgradehanode-test)
# and runs the tests against it through HTTP; stops the site afterwards.
set -euo pipefail
cd "$(dirname "$0")"
export RUN_DIR=/tmp/upgradehanode-test PORT=${PORT:-8080}
rm -rf "$RUN_DIR"
dotnet build tests/App.Tests/App.Tests.vbproj --nologo -v q
./start.sh > /tmp/upgradehanode-test.log 2>&1 &
SITE=$!
trap 'kill $SITE 2>/dev/null || true; wait $SITE 2>/dev/null || true' EXIT
for i in $(seq 120); do
    curl -s -o /dev/null "http://127.0.0.1:$PORT/signin.aspx" && break
    kill -0 $SITE 2>/dev/null || { cat /tmp/upgradehanode-test.log; exit 1; }
    sleep 1
done
dotnet test tests/App.Tests/App.Tests.vbproj --no-build --nologo
