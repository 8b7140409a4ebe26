#!/bin/bash
# Installs and starts PostgreSQL, creates the cyvatec role and database, applies src/Destaques.sql.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"

if ! command -v pg_lsclusters >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y postgresql
fi

read -r ver status < <(pg_lsclusters -h | awk '$2 == "main" {print $1, $4}')
if [ "$status" != "online" ]; then
    pg_ctlcluster "$ver" main start
fi

cd /
if [ "$(su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'cyvatec'\"")" != 1 ]; then
    su postgres -c "psql -c \"CREATE ROLE cyvatec LOGIN PASSWORD 'cyvatec'\""
fi
if [ "$(su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname = 'cyvatec'\"")" != 1 ]; then
    su postgres -c "psql -c \"CREATE DATABASE cyvatec OWNER cyvatec\""
fi

PGPASSWORD=cyvatec psql -h 127.0.0.1 -U cyvatec -d cyvatec -v ON_ERROR_STOP=1 -q -f "$root/src/Destaques.sql"
