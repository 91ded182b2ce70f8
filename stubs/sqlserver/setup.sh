#!/bin/bash
# Starts the SQL Server stand-in: installs PostgreSQL where it is missing, starts its server,
# loads the SQL Server catalog into template1 and (re)creates the databases master and Sample.
# The operating-system user gets a role, so Integrated Security=SSPI (the local socket) works, and
# the SQL login zenveren (password zenveren) reads and writes every database over TCP.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
if ! command -v pg_lsclusters >/dev/null; then
    apt-get install -y postgresql >/dev/null
fi
if ! pg_lsclusters -h | grep -q .; then
    pg_createcluster "$(ls /usr/lib/postgresql | sort -n | tail -1)" main >/dev/null
fi
read -r ver name _ status _ < <(pg_lsclusters -h | head -1)
if [ "$status" != online ]; then
    # A machine copied while its server ran keeps that server's socket lock; no server holds it now.
    rm -f /var/run/postgresql/.s.PGSQL.*.lock
    pg_ctlcluster "$ver" "$name" start
fi
# SQL goes in on standard input, so the postgres user needs no access to this folder.
psql_pg() { su postgres -c "psql -q -v ON_ERROR_STOP=1 -d $1"; }
me="$(id -un)"
psql_pg postgres <<SQL
SELECT 'CREATE ROLE "$me" LOGIN SUPERUSER' WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = '$me')
\\gexec
SELECT 'CREATE ROLE zenveren LOGIN PASSWORD ''zenveren'' IN ROLE pg_read_all_data' WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'zenveren')
\\gexec
GRANT pg_write_all_data TO zenveren;
DROP DATABASE IF EXISTS master;
DROP DATABASE IF EXISTS "Sample";
SQL
psql_pg template1 < "$here/catalog.sql"
psql_pg postgres <<< 'CREATE DATABASE master; CREATE DATABASE "Sample";'
psql_pg Sample < "$here/sample.sql"
echo "SQL Server stand-in ready: server localhost, databases master and Sample"
