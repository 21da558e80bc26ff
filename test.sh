#!/usr/bin/env bash
# Builds and runs every test: start.sh serves the page (PostgreSQL, nginx, fastcgi-mono-server4),
# then the VB test project runs against it; what start.sh started is stopped at the end.
set -euo pipefail
cd "$(dirname "$0")"
log=$(mktemp)
./start.sh > "$log" 2>&1 &
site=$!
trap 'kill $site 2>/dev/null || true; wait $site 2>/dev/null || true' EXIT
until grep -q "The page is served" "$log"; do
    if ! kill -0 $site 2>/dev/null; then
        cat "$log"
        exit 1
    fi
    sleep 1
done
dotnet test tests/App.Tests
