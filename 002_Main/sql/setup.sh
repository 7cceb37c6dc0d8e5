#!/bin/bash
# Database setup for the SQL Server stand-in (stubs/SqlServer): one PostgreSQL database `cynolin`
# whose schemas are the program's catalogs (cynolin, cynolin_demo, biostar). Run as root; it can
# be run at every start, it keeps the data already there.
set -euo pipefail
cd "$(dirname "$0")"

BD=cynolin
export PGOPTIONS='-c client_min_messages=warning'
psql_pg() { runuser -u postgres -- psql -X -q -v ON_ERROR_STOP=1 "$@"; }

pg_lsclusters -h 15 main | grep -q online || pg_ctlcluster 15 main start

if [ "$(psql_pg -d postgres -tAc "SELECT 1 FROM pg_database WHERE datname = '$BD'")" != 1 ]; then
    psql_pg -d postgres -c "CREATE DATABASE $BD"
fi

# SQL authentication: role cynolin / cynolin. Windows authentication: the OS account (peer).
CUENTAS="$(id -un) ${SUDO_USER:-}"
psql_pg -d $BD <<SQL
ALTER DATABASE $BD SET datestyle = 'ISO, DMY';
DO \$\$ BEGIN
    IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'cynolin') THEN
        CREATE ROLE cynolin LOGIN PASSWORD 'cynolin';
    END IF;
END \$\$;
-- Bit columns are boolean: 0 / 1 as SQL Server takes them.
UPDATE pg_cast SET castcontext = 'i'
 WHERE castsource = 'int4'::regtype AND casttarget = 'bool'::regtype;
CREATE SCHEMA IF NOT EXISTS cynolin AUTHORIZATION cynolin;
CREATE SCHEMA IF NOT EXISTS cynolin_demo AUTHORIZATION cynolin;
CREATE SCHEMA IF NOT EXISTS biostar AUTHORIZATION cynolin;
SQL
for c in $CUENTAS; do
    [ "$c" = postgres ] && continue
    psql_pg -d $BD <<SQL
DO \$\$ BEGIN
    IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = '$c') THEN
        CREATE ROLE "$c" LOGIN;
    END IF;
END \$\$;
GRANT cynolin TO "$c";
SQL
done

cargar() { # cargar <schema> <folder>
    local f
    for f in $(ls "$2"/*.sql 2>/dev/null | sort); do
        if ! { printf 'SET ROLE cynolin; SET search_path = %s; ' "$1"; cat "$f"; } | psql_pg -d $BD -f -; then
            echo "setup.sh: error en $f (esquema $1)" >&2
            exit 1
        fi
    done
}
cargar cynolin cynolin
cargar cynolin_demo cynolin
cargar cynolin_demo demo
cargar biostar biostar
echo "setup.sh: base de datos $BD lista"
