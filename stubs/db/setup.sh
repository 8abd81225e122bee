#!/usr/bin/env bash
# Stand-in for the host's database: starts PostgreSQL, creates the role and database that the
# host's connection string names, and loads the schema and the demo set.
set -e
cd "$(dirname "$0")"
pg_ctlcluster 15 main start 2>/dev/null || service postgresql start
su postgres -c "psql -qtc \"SELECT 1 FROM pg_roles WHERE rolname='sytavan'\"" | grep -q 1 || \
  su postgres -c "psql -qc \"CREATE ROLE sytavan LOGIN PASSWORD 'sytavan'\""
su postgres -c "psql -qtc \"SELECT 1 FROM pg_database WHERE datname='sytavan'\"" | grep -q 1 || \
  su postgres -c "psql -qc \"CREATE DATABASE sytavan OWNER sytavan\""
PGPASSWORD=sytavan psql -q -h localhost -U sytavan -d sytavan -v ON_ERROR_STOP=1 -f schema.sql -f demo.sql
