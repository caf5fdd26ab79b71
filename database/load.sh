#!/bin/bash
# Creates (or brings up to date) the application database on the local MariaDB and a user for the
# program: tables, stored procedures (procs_*.sql), seed rows. Safe to run again: tables and seed
# rows are only added when missing, procedures are replaced. --fresh drops the database first.
# Starts MariaDB when it isn't running. Settings (environment): DB_NAME, DB_USER, DB_PASSWORD.
# The program's connection string: Data Source=127.0.0.1;Initial Catalog=$DB_NAME;User ID=$DB_USER;Password=$DB_PASSWORD
set -e
cd "$(dirname "$0")"
DB_NAME=${DB_NAME:-aldatec}
DB_USER=${DB_USER:-aldatec}
DB_PASSWORD=${DB_PASSWORD:-aldatec}
SQL="mariadb --protocol=socket -uroot"

# SQL Server's names ignore case and the given SQL spells table names in either case, so the server
# runs with lower_case_table_names=1. MariaDB takes this setting on a data directory that already
# exists, as long as it is in the config when the server starts.
CNF=/etc/mysql/mariadb.conf.d/99-aldatec.cnf
if [ ! -f "$CNF" ]; then
  mkdir -p "$(dirname "$CNF")"
  printf '[mysqld]\nlower_case_table_names = 1\ncharacter-set-server = utf8mb4\ncollation-server = utf8mb4_general_ci\n' > "$CNF"
fi

start_server() {
  service mariadb start >/dev/null 2>&1 || (mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 1 30); do
    mariadb-admin --protocol=socket -uroot ping >/dev/null 2>&1 && return 0
    sleep 1
  done
  echo "MariaDB did not start" >&2
  return 1
}

if ! mariadb-admin --protocol=socket -uroot ping >/dev/null 2>&1; then
  start_server
elif [ "$($SQL -N -e 'select @@lower_case_table_names')" != "1" ]; then
  service mariadb restart >/dev/null 2>&1 || { mariadb-admin --protocol=socket -uroot shutdown; start_server; }
  start_server
fi

if [ "$1" = "--fresh" ]; then
  $SQL -e "DROP DATABASE IF EXISTS \`$DB_NAME\`"
fi

$SQL <<EOF
CREATE DATABASE IF NOT EXISTS \`$DB_NAME\` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS '$DB_USER'@'localhost' IDENTIFIED BY '$DB_PASSWORD';
CREATE USER IF NOT EXISTS '$DB_USER'@'127.0.0.1' IDENTIFIED BY '$DB_PASSWORD';
CREATE USER IF NOT EXISTS '$DB_USER'@'::1' IDENTIFIED BY '$DB_PASSWORD';
GRANT ALL PRIVILEGES ON \`$DB_NAME\`.* TO '$DB_USER'@'localhost', '$DB_USER'@'127.0.0.1', '$DB_USER'@'::1';
EOF

for f in schema.sql procs_*.sql seed.sql; do
  $SQL --database="$DB_NAME" < "$f" || { echo "load.sh: $f failed" >&2; exit 1; }
done
echo "database $DB_NAME loaded"
