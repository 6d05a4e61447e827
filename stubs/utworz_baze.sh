#!/bin/sh
# STAND-IN: creates the PostgreSQL replacement of the ERP's SQL Server database (role, database,
# the stand-in schema and sample data of erp.sql, the operators table of src/JK_Operatorzy.sql)
# and makes sure unixODBC knows the driver "PostgreSQL Unicode". Run as root with PostgreSQL up;
# an existing database is dropped and made anew.
set -e
cd "$(dirname "$0")"
if ! odbcinst -q -d -n "PostgreSQL Unicode" >/dev/null 2>&1; then
    printf '[PostgreSQL Unicode]\nDriver=psqlodbcw.so\n' > /tmp/psqlodbc.ini
    odbcinst -i -d -f /tmp/psqlodbc.ini
fi
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<SQL
DROP DATABASE IF EXISTS sprawdzarka WITH (FORCE);
DROP ROLE IF EXISTS sprawdzarka;
CREATE ROLE sprawdzarka LOGIN PASSWORD 'sprawdzarka';
CREATE DATABASE sprawdzarka OWNER sprawdzarka ENCODING 'UTF8' TEMPLATE template0;
SQL
cat erp.sql ../src/JK_Operatorzy.sql | PGPASSWORD=sprawdzarka psql -q -v ON_ERROR_STOP=1 -h localhost -U sprawdzarka sprawdzarka
