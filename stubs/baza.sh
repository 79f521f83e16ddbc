#!/bin/bash
# Stand-in for the host ERP's database server: starts PostgreSQL and makes the role cdn and the
# company database CDN_Demo anew from stubs/cdn.sql.
set -e
cd "$(dirname "$0")"
service postgresql start
su postgres -c "psql -q" <<SQL
DROP DATABASE IF EXISTS "CDN_Demo" WITH (FORCE);
DROP ROLE IF EXISTS cdn;
CREATE ROLE cdn LOGIN PASSWORD 'cdn';
CREATE DATABASE "CDN_Demo" OWNER cdn;
SQL
PGPASSWORD=cdn psql -q -h localhost -U cdn -d CDN_Demo -v ON_ERROR_STOP=1 -f cdn.sql
