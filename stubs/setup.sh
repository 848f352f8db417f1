#!/usr/bin/env bash
# Prepares this machine for Script Runner Trial, its tests and its stand-ins: Debian packages,
# ODBC drivers named after the two OLE DB providers the program uses, a local PostgreSQL database
# and a system DSN to it. Idempotent; run as root, needs no input. Only localhost is used.
set -euo pipefail
export DEBIAN_FRONTEND=noninteractive

PACKAGES="mono-complete xvfb xdotool imagemagick unixodbc odbc-postgresql libsqliteodbc sqlite3 postgresql
 fp-utils kchmviewer cups printer-driver-cups-pdf xdg-utils x11-utils openbox trayer"
if ! dpkg -s $PACKAGES >/dev/null 2>&1; then
    apt-get update -q
    apt-get install -y -q $PACKAGES
fi

# Provider=SQLOLEDB reaches the local PostgreSQL; Provider=Microsoft.Jet.OLEDB.4.0 opens an
# "Access" file, which is an SQLite database file here.
cat > /tmp/scriptrunner-odbcinst.ini <<'EOF'
[SQLOLEDB]
Description=SQL Server configs, run against the local PostgreSQL (psqlODBC)
Driver=psqlodbcw.so

[Microsoft.Jet.OLEDB.4.0]
Description=Access configs, run against SQLite database files (SQLite3 ODBC)
Driver=libsqlite3odbc.so
EOF
odbcinst -i -d -r -f /tmp/scriptrunner-odbcinst.ini >/dev/null

# PostgreSQL: a login role and database for trying and testing, and a role for the operating-system
# user, who logs on without a password from this machine (trusted connections).
CLUSTER=$(pg_lsclusters -h | awk 'NR==1 {print $1 " " $2}')
pg_ctlcluster $CLUSTER start 2>/dev/null || true
OSUSER=$(id -un)
HBA=$(su postgres -c "psql -tAc 'SHOW hba_file'")
if ! grep -q "scriptrunner trusted" "$HBA"; then
    sed -i "1i host scriptrunner $OSUSER 127.0.0.1/32 trust # scriptrunner trusted\nhost scriptrunner $OSUSER ::1/128 trust # scriptrunner trusted" "$HBA"
    su postgres -c "psql -qc 'SELECT pg_reload_conf()'" >/dev/null
fi
su postgres -c "psql -v ON_ERROR_STOP=1 -q" <<EOF
SELECT 'CREATE ROLE scriptrunner LOGIN PASSWORD ''scriptrunner''' WHERE NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'scriptrunner') \gexec
SELECT 'CREATE ROLE "$OSUSER" LOGIN' WHERE NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = '$OSUSER') \gexec
SELECT 'CREATE DATABASE scriptrunner OWNER scriptrunner' WHERE NOT EXISTS (SELECT 1 FROM pg_database WHERE datname = 'scriptrunner') \gexec
GRANT ALL ON DATABASE scriptrunner TO "$OSUSER";
EOF
su postgres -c "psql -q -d scriptrunner -c 'GRANT ALL ON SCHEMA public TO public'"

# A system DSN to that database.
cat > /tmp/scriptrunner-odbc.ini <<'EOF'
[ScriptRunner]
Description=Script Runner Trial database on the local PostgreSQL
Driver=SQLOLEDB
Servername=localhost
Port=5432
Database=scriptrunner
EOF
odbcinst -i -s -l -r -f /tmp/scriptrunner-odbc.ini >/dev/null
# Printing: a PDF printer (cups-pdf) as the default printer; PDFs land in ~/PDF of the user.
pgrep -x cupsd >/dev/null || /usr/sbin/cupsd
for i in $(seq 1 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF
echo "setup done"
