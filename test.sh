#!/usr/bin/env bash
# Builds the site and the tests, starts the site on 127.0.0.1:$PORT (8080 by default), runs the tests against it, then stops it.
set -euo pipefail
cd "$(dirname "$0")"
export PORT=${PORT:-8080} SITE_URL=http://127.0.0.1:${PORT:-8080}
dotnet build tests/Tests.vbproj -nologo -v q
mkdir -p obj
./start.sh > obj/site.log 2>&1 &
site_pid=$!
trap 'kill $site_pid; wait $site_pid' EXIT
for i in $(seq 120); do
    curl -s -o /dev/null "$SITE_URL/Login.aspx" && break
    sleep 1
done
dotnet test tests/Tests.vbproj --no-build
