#!/bin/bash
# Stands in for the SQL Server CallCenter database and the MySQL gcm server: starts a private
# MariaDB on 127.0.0.1:3306 (own data folder, lower_case_table_names=1), creates the accounts the
# code names, loads BravaZo/sql (a fresh database each run), and creates the Windows ODBC base
# registry key in Mono's registry files so First Run can write the DSN.
# Usage: stubs/mariadb/start-db.sh   (DB_DIR overrides the data folder, default /var/tmp/bravazo-db)
set -e
here=$(cd "$(dirname "$0")" && pwd)
sql=$here/../../BravaZo/sql
dir=${DB_DIR:-/var/tmp/bravazo-db}
cnf=$dir/my.cnf
mkdir -p "$dir"
cat > "$cnf" <<EOF
[mysqld]
datadir=$dir/data
socket=$dir/mysqld.sock
pid-file=$dir/mysqld.pid
log-error=$dir/mysqld.err
bind-address=127.0.0.1
port=3306
lower_case_table_names=1
skip-name-resolve
character-set-server=utf8mb4
collation-server=utf8mb4_general_ci
user=root
EOF
db() { mariadb --defaults-file="$cnf" --socket="$dir/mysqld.sock" -uroot "$@"; }
if ! db -e 'select 1' >/dev/null 2>&1; then
  [ -d "$dir/data/mysql" ] || mariadb-install-db --defaults-file="$cnf" --auth-root-authentication-method=socket >/dev/null
  setsid mariadbd --defaults-file="$cnf" </dev/null >/dev/null 2>&1 &
  for i in $(seq 60); do db -e 'select 1' >/dev/null 2>&1 && break; sleep 0.5; done
fi
db < "$sql/callcenter.sql"
db < "$sql/seed.sql"
db < "$sql/gcm.sql"
db <<'EOF'
DELETE FROM mysql.global_priv WHERE User = '';
FLUSH PRIVILEGES;
CREATE OR REPLACE USER 'sa'@'%' IDENTIFIED BY 'YOUR_DB_PASSWORD';
CREATE OR REPLACE USER 'sa'@'localhost' IDENTIFIED BY 'YOUR_DB_PASSWORD';
CREATE OR REPLACE USER 'sa'@'127.0.0.1' IDENTIFIED BY 'YOUR_DB_PASSWORD';
GRANT ALL ON CallCenter.* TO 'sa'@'%', 'sa'@'localhost', 'sa'@'127.0.0.1';
CREATE OR REPLACE USER 'root'@'127.0.0.1' IDENTIFIED BY 'YOUR_GCM_PASSWORD';
CREATE OR REPLACE USER 'root'@'%' IDENTIFIED BY 'YOUR_GCM_PASSWORD';
GRANT ALL ON gcm.* TO 'root'@'127.0.0.1', 'root'@'%';
EOF
# Mono keeps HKLM under $MONO_REGISTRY_PATH/LocalMachine (default /etc/mono/registry), key names lower case.
key="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/wow6432node/odbc/odbc.ini/odbc data sources"
mkdir -p "$key"
[ -f "$key/values.xml" ] || printf '<values>\n</values>\n' > "$key/values.xml"
echo "MariaDB on 127.0.0.1:3306 (data $dir); ODBC registry key: $key"
