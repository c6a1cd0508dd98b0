#!/usr/bin/env bash
# Starts a local MariaDB on the loopback address when no server answers, then creates the
# databases of the connection settings (geografia for the program and its example,
# geografia_pruebas for the tests), their user, and loads src/geografia.sql into each.
# nuevocliente.Insert sends CodCliente as '', which only a non-strict sql_mode accepts.
set -euo pipefail
cd "$(dirname "$0")/.."
if ! mariadb-admin ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  setsid mariadbd --user=mysql --bind-address=127.0.0.1 --sql-mode=NO_ENGINE_SUBSTITUTION \
    >"${TMPDIR:-/tmp}/modgeografia-mariadb.log" 2>&1 &
  for _ in $(seq 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb -e "SET GLOBAL sql_mode='NO_ENGINE_SUBSTITUTION'"
for db in geografia geografia_pruebas; do
  mariadb -e "CREATE DATABASE IF NOT EXISTS $db;
    CREATE USER IF NOT EXISTS 'geografia'@'localhost' IDENTIFIED BY 'geografia';
    GRANT ALL ON $db.* TO 'geografia'@'localhost';"
  mariadb "$db" < src/geografia.sql
done
