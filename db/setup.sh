#!/usr/bin/env bash
# Starts PostgreSQL and sets up ElviZo's database on localhost (role and database elvizo, password
# elvizo) with db/schema.sql. Run as root; safe to run again.
set -e
cd "$(dirname "$0")"
pg_ctlcluster 15 main status >/dev/null || pg_ctlcluster 15 main start
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<'SQL'
SELECT 'CREATE ROLE elvizo LOGIN PASSWORD ''elvizo''' WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'elvizo')\gexec
SELECT 'CREATE DATABASE elvizo OWNER elvizo' WHERE NOT EXISTS (SELECT FROM pg_database WHERE datname = 'elvizo')\gexec
SQL
PGPASSWORD=elvizo PGOPTIONS=--client-min-messages=warning psql -q -h localhost -U elvizo -d elvizo -v ON_ERROR_STOP=1 -f schema.sql
