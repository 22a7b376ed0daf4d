#!/usr/bin/env bash
# Database replacement: stands in for the ERP's SQL Server with a local PostgreSQL 15 cluster
# (Debian's postgresql-15 package) on 127.0.0.1.
# Usage: start.sh [--reset] [folder ...]
#   Creates the cluster if missing and starts it (port $PGPORT, default 54329; data folder
#   $ERP_PGDATA, default /tmp/erp-pg15), creates role and database "erp" (password $ERP_PGPASSWORD,
#   default erp) and loads every *.sql beside this script in name order when the database is new
#   or --reset is given (--reset drops and recreates it). Then, for every folder given, writes the
#   connection file System.Data.OLE.Conection.udl there (as the credentials program writes it,
#   UTF-16) and sets appSettings ProveedorBD=PostgreSQL in every *.exe.config / *.dll.config there
#   (a test dll *Tests.dll without one gets a minimal one). Running it again is harmless.
set -euo pipefail

PORT="${PGPORT:-54329}"
DATA="${ERP_PGDATA:-/tmp/erp-pg15}"
PASS="${ERP_PGPASSWORD:-erp}"
BIN=/usr/lib/postgresql/15/bin
HERE="$(cd "$(dirname "$0")" && pwd)"

RESET=0
DIRS=()
for a in "$@"; do
    if [ "$a" = "--reset" ]; then RESET=1; else DIRS+=("$a"); fi
done

if [ ! -x "$BIN/initdb" ]; then
    echo "start.sh: PostgreSQL 15 is not installed (apt-get install postgresql-15)" >&2
    exit 1
fi

# initdb and pg_ctl refuse to run as root: run them as the package's postgres user.
as_pg() {
    if [ "$(id -un)" = postgres ]; then "$@"; else runuser -u postgres -- "$@"; fi
}

if [ ! -s "$DATA/PG_VERSION" ]; then
    mkdir -p "$DATA"
    chown postgres:postgres "$DATA"
    chmod 700 "$DATA"
    as_pg "$BIN/initdb" -D "$DATA" -U postgres -E UTF8 --locale=C \
        --auth-local=peer --auth-host=scram-sha-256 >/dev/null
fi

if ! as_pg "$BIN/pg_ctl" -D "$DATA" status >/dev/null 2>&1; then
    as_pg "$BIN/pg_ctl" -D "$DATA" -w -l "$DATA/server.log" \
        -o "-c listen_addresses=127.0.0.1 -p $PORT -k $DATA" start >/dev/null
fi

# Superuser work goes through the cluster's own socket; loading goes in as erp over TCP.
admin() { as_pg "$BIN/psql" -h "$DATA" -p "$PORT" -d postgres -v ON_ERROR_STOP=1 -qtA "$@"; }

if [ "$(admin -c "SELECT 1 FROM pg_roles WHERE rolname = 'erp'")" != 1 ]; then
    admin -c "CREATE ROLE erp LOGIN"
fi
admin -c "ALTER ROLE erp PASSWORD '${PASS//\'/\'\'}'"

NEW=0
if [ "$RESET" = 1 ]; then
    admin -c "DROP DATABASE IF EXISTS erp WITH (FORCE)"
fi
if [ "$(admin -c "SELECT 1 FROM pg_database WHERE datname = 'erp'")" != 1 ]; then
    admin -c "CREATE DATABASE erp OWNER erp"
    NEW=1
fi

if [ "$NEW" = 1 ]; then
    for f in $(LC_ALL=C ls "$HERE"/*.sql); do
        PGPASSWORD="$PASS" "$BIN/psql" -h 127.0.0.1 -p "$PORT" -U erp -d erp -v ON_ERROR_STOP=1 -q -f "$f"
    done
fi

for d in "${DIRS[@]}"; do
    mkdir -p "$d"
    python3 - "$d" "$PORT" "$PASS" <<'EOF'
import glob, os, re, sys

folder, port, password = sys.argv[1:4]
text = ("[oledb]\r\n; Everything after this line is an OLE DB initstring\r\n"
        "Provider=SQLOLEDB.1;Password=%s;Persist Security Info=True;User ID=erp;"
        "Initial Catalog=erp;Data Source=127.0.0.1,%s\r\n") % (password, port)
with open(os.path.join(folder, "System.Data.OLE.Conection.udl"), "wb") as f:
    f.write(b"\xff\xfe" + text.encode("utf-16-le"))

configs = glob.glob(os.path.join(folder, "*.exe.config")) + glob.glob(os.path.join(folder, "*.dll.config"))
for dll in glob.glob(os.path.join(folder, "*Tests.dll")):
    if not os.path.exists(dll + ".config"):
        with open(dll + ".config", "w") as f:
            f.write('<?xml version="1.0" encoding="utf-8"?>\n<configuration>\n</configuration>\n')
        configs.append(dll + ".config")

# Edited as text so that the rest of the file (binding redirects and their namespace) stays as is.
add = '<add key="ProveedorBD" value="PostgreSQL" />'
for path in configs:
    with open(path, encoding="utf-8-sig") as f:
        xml = f.read()
    if re.search(r'<add\s+key="ProveedorBD"', xml):
        xml = re.sub(r'<add\s+key="ProveedorBD"[^>]*?/>', add, xml)
    elif re.search(r'<appSettings\s*/>', xml):
        xml = re.sub(r'<appSettings\s*/>', '<appSettings>' + add + '</appSettings>', xml, count=1)
    elif '<appSettings>' in xml:
        xml = xml.replace('<appSettings>', '<appSettings>\n    ' + add, 1)
    else:
        xml = xml.replace('</configuration>', '  <appSettings>\n    ' + add + '\n  </appSettings>\n</configuration>', 1)
    with open(path, "w", encoding="utf-8") as f:
        f.write(xml)
EOF
done
