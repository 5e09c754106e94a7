#!/usr/bin/env bash
# Starts the Object Entry page: PostgreSQL with the schema, the build, Mono's FastCGI server and
# nginx in front of it; a second run restarts the last two.
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p run

service postgresql start >/dev/null
timeout 60 bash -c 'until pg_isready -q -h 127.0.0.1; do sleep 1; done'
pg() { runuser -u postgres -- psql -qtAc "$1"; }
[ "$(pg "SELECT 1 FROM pg_roles WHERE rolname = 'objectentry'")" = 1 ] || pg "CREATE ROLE objectentry LOGIN PASSWORD 'objectentry'"
[ "$(pg "SELECT 1 FROM pg_database WHERE datname = 'objectentry'")" = 1 ] || pg "CREATE DATABASE objectentry OWNER objectentry"
PGPASSWORD=objectentry PGOPTIONS='-c client_min_messages=warning' psql -q -h 127.0.0.1 -U objectentry -d objectentry -v ON_ERROR_STOP=1 -f db/schema.sql

dotnet build src/App.vbproj -nologo -v quiet

for pidfile in run/nginx.pid run/fastcgi.pid; do
    [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null && sleep 1 || true
done
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$PWD/web" /socket=tcp:127.0.0.1:9000 > run/fastcgi.log 2>&1 &
echo $! > run/fastcgi.pid
nginx -p "$PWD/" -c nginx.conf

url=http://127.0.0.1:8080/ControlPanel/ObjectEntry.aspx
for i in $(seq 60); do
    curl -sf -o /dev/null "$url" && break
    sleep 1
done
echo "$url"
