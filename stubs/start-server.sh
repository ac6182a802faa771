#!/usr/bin/env bash
# Stand-in server setup: the machine's PostgreSQL stands in for SQL Server. Starts the local
# cluster when it is down (clearing a stale socket lock), then makes the login that
# src/Config.ini names (with its password) and a database named master when they are missing.
# Run as root.
set -e
cd "$(dirname "$0")/.."
sUID=$(sed -n 's/^UID=//Ip' src/Config.ini | tr -d '\r')
sPwd=$(sed -n 's/^PWD=//Ip' src/Config.ini | tr -d '\r')
if [ -z "$(pg_lsclusters -h)" ]; then
  pg_createcluster "$(ls /usr/lib/postgresql | sort -n | tail -1)" main
fi
pg_lsclusters -h | while read -r ver cluster port status rest; do
  if [ "$status" != online ]; then
    # a socket lock left by a server that did not shut down stops the start
    rm -f "/var/run/postgresql/.s.PGSQL.$port.lock"
    pg_ctlcluster "$ver" "$cluster" start
  fi
done
runuser -u postgres -- psql -X -q -v ON_ERROR_STOP=1 -v login="$sUID" -v pass="$sPwd" <<'SQL'
SELECT format('CREATE ROLE %I LOGIN SUPERUSER PASSWORD %L', :'login', :'pass')
WHERE NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = :'login') \gexec
SELECT format('CREATE DATABASE master OWNER %I', :'login')
WHERE NOT EXISTS (SELECT 1 FROM pg_database WHERE datname = 'master') \gexec
SQL
