#!/usr/bin/env bash
# Stand-in for the site's Oracle server: starts the local PostgreSQL (Debian's packages) and
# makes the database mt1070, its user and the table KMF (src/KMF.sql). Run as root.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
ver=$(ls /usr/lib/postgresql | sort -n | tail -1)
pg_lsclusters -h | grep -q "^$ver main" || pg_createcluster "$ver" main
pg_ctlcluster "$ver" main start 2>/dev/null || pg_ctlcluster "$ver" main status >/dev/null
psql() { su postgres -c "psql -q -v ON_ERROR_STOP=1 $*"; }
psql "-tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'mt1070'\"" | grep -q 1 ||
    psql "-c \"CREATE USER mt1070 PASSWORD 'mt1070'\""
psql "-tAc \"SELECT 1 FROM pg_database WHERE datname = 'mt1070'\"" | grep -q 1 ||
    psql "-c \"CREATE DATABASE mt1070 OWNER mt1070\""
PGPASSWORD=mt1070 command psql -q -h localhost -U mt1070 -d mt1070 -v ON_ERROR_STOP=1 -f "$here/../src/KMF.sql"
