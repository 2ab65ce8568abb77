#!/usr/bin/env bash
# Starts the page at http://127.0.0.1:8080/NS/DischargeTransferNote.aspx: PostgreSQL with the schema in
# db/schema.sql, the build of src/, the Mono FastCGI server and nginx (scripts/nginx.conf). Run as root.
set -euo pipefail
cd "$(dirname "$0")/.."
mkdir -p /tmp/dtnote

pg_ctlcluster "$(ls /etc/postgresql | sort -V | tail -n 1)" main start 2>/dev/null || true
as_postgres() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtAc "$1"; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'hospital'")" = 1 ] || as_postgres "CREATE ROLE hospital LOGIN PASSWORD 'hospital'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'hospital'")" = 1 ] || as_postgres "CREATE DATABASE hospital OWNER hospital"
PGPASSWORD=hospital PGOPTIONS='-c client_min_messages=warning' psql -h 127.0.0.1 -U hospital -d hospital -v ON_ERROR_STOP=1 -q -f db/schema.sql

dotnet build src/App.vbproj -nologo -v q

bash scripts/stop.sh
nohup fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 >/tmp/dtnote/mono.log 2>&1 &
echo $! >/tmp/dtnote/mono.pid
nginx -p "$PWD/" -c scripts/nginx.conf
for _ in $(seq 60); do
  [ "$(curl -s -o /dev/null -w '%{http_code}' http://127.0.0.1:8080/)" = 502 ] || break
  sleep 1
done
echo "Serving http://127.0.0.1:8080/NS/DischargeTransferNote.aspx?Pt_No=...&IpNo=...&DoCode=...&AdmitDate=... (scripts/stop.sh stops it)"
