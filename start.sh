#!/usr/bin/env bash
# Starts the ER doctor's notes page on this machine: PostgreSQL (if down) with the notes database,
# the build, the precompiled site in .site/, fastcgi-mono-server4 and nginx on 127.0.0.1.
# Stays in the foreground; Ctrl+C stops what it started.
set -euo pipefail
cd "$(dirname "$0")"
root=$(pwd)
site=$root/.site
address='http://127.0.0.1:8080/EMR/ERForms.aspx?VisitNo=V1&Pt_No=P1&DoCode=D1&VisitDate=15/12/2026&Cmodule=ER'
pids=()
started_pg=

stop() {
    trap - EXIT INT TERM
    for pid in "${pids[@]}"; do kill "$pid" 2>/dev/null || true; done
    wait 2>/dev/null || true
    if [ -n "$started_pg" ]; then pg_ctlcluster 15 main stop || true; fi
}
trap stop EXIT
trap 'exit 130' INT TERM

# The database: the cluster, the role and database ernotes, and the tables.
if ! pg_ctlcluster 15 main status >/dev/null 2>&1; then
    pg_ctlcluster 15 main start
    started_pg=1
fi
as_postgres() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtAc "$1"; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'ernotes'")" = 1 ] ||
    as_postgres "CREATE ROLE ernotes LOGIN PASSWORD 'ernotes'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'ernotes'")" = 1 ] ||
    as_postgres "CREATE DATABASE ernotes OWNER ernotes"
PGPASSWORD=ernotes psql -h 127.0.0.1 -U ernotes -d ernotes -v ON_ERROR_STOP=1 -q -f src/schema.sql

# The site: web.config and the precompiled-site files, App.dll and its dependencies, the scripts.
[ -d node_modules ] || npm ci --no-audit --no-fund
rm -rf "$site"
mkdir -p "$site/Scripts"
cp -r site/. "$site/"
dotnet build src/App.vbproj -c Release -nologo -v quiet -o "$site/bin"
cp node_modules/jquery/dist/jquery.min.js node_modules/jquery-ui/dist/jquery-ui.min.js \
   node_modules/chosen-js/chosen.jquery.min.js \
   node_modules/jquery-datetimepicker/build/jquery.datetimepicker.full.min.js "$site/Scripts/"

# The host.
fastcgi-mono-server4 --applications=/:"$site" --socket=tcp:127.0.0.1:9000 --printlog &
pids+=($!)
nginx -p "$site/" -c "$root/host/nginx.conf" -g 'daemon off;' &
pids+=($!)
for _ in $(seq 120); do
    curl -sf -o /dev/null "$address" && break
    sleep 1
done
curl -sf -o /dev/null "$address"
echo "The page is served at $address"
wait -n
