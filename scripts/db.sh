#!/usr/bin/env bash
# Starts MariaDB when it isn't running and creates the database and user that the program's
# default settings name (database app, user app, password app, on localhost).
set -eu
if ! mysqladmin ping >/dev/null 2>&1; then
  service mariadb start >/dev/null 2>&1 || {
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    (mysqld_safe >/dev/null 2>&1 &)
  }
  for i in $(seq 1 30); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysql -uroot <<'SQL'
CREATE DATABASE IF NOT EXISTS app;
CREATE USER IF NOT EXISTS 'app'@'localhost' IDENTIFIED BY 'app';
CREATE USER IF NOT EXISTS 'app'@'127.0.0.1' IDENTIFIED BY 'app';
GRANT ALL ON app.* TO 'app'@'localhost';
GRANT ALL ON app.* TO 'app'@'127.0.0.1';
FLUSH PRIVILEGES;
SQL
