#!/bin/bash
# Stand-in for SQL Server: prepares PostgreSQL for SqlServerStandIn.
# Usage: prepare.sh [--fresh] DBNAME   (e.g. CDN_Firma -> PostgreSQL database cdn_firma)
# Installs and starts PostgreSQL when missing, makes the role jkmag/jkmag, and creates the
# database with tsql.sql + cdn.sql when it does not exist yet (--fresh drops it first). Run as root.
set -euo pipefail
cd "$(dirname "$0")"

FRESH=0
if [ "${1:-}" = "--fresh" ]; then FRESH=1; shift; fi
[ -n "${1:-}" ] || { echo "usage: $0 [--fresh] DBNAME" >&2; exit 2; }
DB=$(echo "$1" | tr '[:upper:]' '[:lower:]')

if ! command -v pg_ctlcluster >/dev/null || [ -z "$(ls /usr/lib/postgresql 2>/dev/null)" ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq
  apt-get install -y -qq postgresql >/dev/null
fi

# start every cluster that is down (Debian makes 'main' on install)
if [ -z "$(pg_lsclusters -h 2>/dev/null)" ]; then
  VER=$(ls /usr/lib/postgresql | sort -n | tail -1)
  pg_createcluster "$VER" main >/dev/null
fi
pg_lsclusters -h | while read -r VER NAME PORT STATUS REST; do
  if [ "$STATUS" != "online" ]; then pg_ctlcluster "$VER" "$NAME" start; fi
done
for i in $(seq 1 30); do
  su postgres -c "psql -qAtc 'select 1'" >/dev/null 2>&1 && break
  sleep 1
done

PSQL="psql -v ON_ERROR_STOP=1 -qAt"
su postgres -c "$PSQL -c \"do \\\$\\\$ begin if not exists (select 1 from pg_roles where rolname = 'jkmag') then create role jkmag login createdb password 'jkmag'; end if; end \\\$\\\$\""

if [ $FRESH = 1 ]; then
  su postgres -c "$PSQL -c 'drop database if exists \"$DB\" with (force)'"
fi

if [ -z "$(su postgres -c "$PSQL -c \"select 1 from pg_database where datname = '$DB'\"")" ]; then
  su postgres -c "$PSQL -c 'create database \"$DB\" owner jkmag'"
  su postgres -c "$PSQL -c 'alter database \"$DB\" set search_path = dbo, public'"
  su postgres -c "$PSQL -d \"$DB\" -f tsql.sql"
  su postgres -c "$PSQL -d \"$DB\" -c 'set role jkmag' -f cdn.sql"
  echo "database $DB created"
else
  echo "database $DB exists"
fi
