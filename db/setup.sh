#!/usr/bin/env bash
# Starts MariaDB on this machine (lower_case_table_names=1, as the programs write table names in mixed case)
# and creates the database "pos" from db/schema.sql, with the user pos/pos that Conf.txt names.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
cat > /etc/mysql/mariadb.conf.d/99-pos.cnf <<'CNF'
[mysqld]
lower_case_table_names=1
bind-address=127.0.0.1
sql_mode=NO_ENGINE_SUBSTITUTION
CNF
if ! mysqladmin ping >/dev/null 2>&1; then
  (service mariadb start || service mysql start) >/dev/null
fi
for i in $(seq 30); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
mysql -e "DROP DATABASE IF EXISTS pos; CREATE DATABASE pos CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'pos'@'localhost' IDENTIFIED BY 'pos'; CREATE USER IF NOT EXISTS 'pos'@'127.0.0.1' IDENTIFIED BY 'pos';
GRANT ALL ON *.* TO 'pos'@'localhost'; GRANT ALL ON *.* TO 'pos'@'127.0.0.1'; FLUSH PRIVILEGES;"
mysql pos < "$here/schema.sql"
echo "database pos ready"
