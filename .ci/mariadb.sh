#!/bin/bash
# Starts MariaDB on 127.0.0.1:3306 with lower_case_table_names=1 (the code mixes table-name cases),
# creates the database and user the suite uses here, and loads db/schema.sql into it.
# Usage: bash .ci/mariadb.sh   (idempotent; reloads the schema into a fresh database)
set -e
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
DATA=/var/lib/mysql-velsarix
if ! mysqladmin --protocol=tcp -h127.0.0.1 -uroot ping >/dev/null 2>&1 && ! mysqladmin -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$DATA/mysql" ]; then
    mkdir -p "$DATA"; chown mysql:mysql "$DATA"
    mariadb-install-db --user=mysql --datadir="$DATA" --lower-case-table-names=1 >/dev/null
  fi
  mkdir -p /run/mysqld; chown mysql:mysql /run/mysqld
  (mariadbd --user=mysql --datadir="$DATA" --bind-address=127.0.0.1 --port=3306 \
     --lower-case-table-names=1 --sql-mode="" --max-allowed-packet=64M \
     --socket=/run/mysqld/mysqld.sock >/tmp/mariadb.log 2>&1 &)
  for i in $(seq 1 60); do mysqladmin -uroot ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysql -uroot <<SQL
CREATE USER IF NOT EXISTS 'velsarix'@'%' IDENTIFIED BY 'velsarix';
CREATE USER IF NOT EXISTS 'velsarix'@'localhost' IDENTIFIED BY 'velsarix';
GRANT ALL PRIVILEGES ON *.* TO 'velsarix'@'%' WITH GRANT OPTION;
GRANT ALL PRIVILEGES ON *.* TO 'velsarix'@'localhost' WITH GRANT OPTION;
DROP DATABASE IF EXISTS velsarix;
CREATE DATABASE velsarix CHARACTER SET utf8mb4;
FLUSH PRIVILEGES;
SQL
# The main schema first, then the other databases (each file starts with CREATE DATABASE/USE),
# then the parts' additions.
for f in "$ROOT"/db/schema.sql "$ROOT"/db/[!s]*.sql "$ROOT"/db/parts/*.sql; do
  [ -f "$f" ] && mysql -uroot velsarix < "$f"
done
echo "MariaDB ready: 127.0.0.1:3306 db velsarix user velsarix/velsarix"
