#!/usr/bin/env bash
# Installs what is missing, starts PostgreSQL with the schema applied, builds the site
# and serves src/ with fastcgi-mono-server4 behind nginx on 127.0.0.1:8080.
set -euo pipefail
cd "$(dirname "$0")"
missing=""
for package in mono-devel mono-fastcgi-server4 nginx-light postgresql curl; do
    dpkg -s "$package" >/dev/null 2>&1 || missing="$missing $package"
done
if [ -n "$missing" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $missing
fi

pg_isready -q || service postgresql start
runuser -u postgres -- psql -qtAc "SELECT 1 FROM pg_roles WHERE rolname = 'pharmacystore'" | grep -q 1 ||
    runuser -u postgres -- psql -qc "CREATE ROLE pharmacystore LOGIN PASSWORD 'pharmacystore'"
runuser -u postgres -- psql -qtAc "SELECT 1 FROM pg_database WHERE datname = 'pharmacystore'" | grep -q 1 ||
    runuser -u postgres -- createdb -O pharmacystore pharmacystore
PGPASSWORD=pharmacystore PGOPTIONS=--client-min-messages=warning psql -h 127.0.0.1 -U pharmacystore -d pharmacystore -q -v ON_ERROR_STOP=1 -f src/App_Data/schema.sql

npm ci --no-audit --no-fund --silent
dotnet build src/App.vbproj -nologo -v q
mkdir -p src/Include/JS
cp node_modules/jquery/dist/jquery.min.js src/Content/
cp node_modules/jquery-ui/dist/jquery-ui.min.js stubs/Calendar.js src/Include/JS/

pkill -f fastcgi-mono-server4 || true
nginx -p "$PWD/" -c deploy/nginx.conf -s stop 2>/dev/null || true
while pgrep -f 'fastcgi-mono-server4|deploy/nginx.conf' >/dev/null; do sleep 0.5; done
rm -f /tmp/pharmacystore-fastcgi.sock
setsid nohup fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=unix:/tmp/pharmacystore-fastcgi.sock >/tmp/pharmacystore-fastcgi.log 2>&1 &
timeout 60 bash -c 'until [ -S /tmp/pharmacystore-fastcgi.sock ]; do sleep 0.5; done'
chmod 666 /tmp/pharmacystore-fastcgi.sock
nginx -p "$PWD/" -c deploy/nginx.conf
timeout 60 bash -c 'until curl -sf -o /dev/null http://127.0.0.1:8080/Login.aspx; do sleep 1; done'
echo "Serving http://127.0.0.1:8080/PharmacyStore/StoreRequesitionSearch.aspx"
