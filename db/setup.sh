#!/bin/bash
# Installs MariaDB when missing, starts it, creates the database and user that the settings name
# (src/My Project/Settings.settings) and loads schema.sql, then datos.sql. Safe to run twice.
# With --empty it drops the database first, so the load starts from an empty one (CI, tests).
set -e
cd "$(dirname "$0")"
DB=${DB:-garsania}; DBUSER=${DBUSER:-antuansis}; DBPASS=${DBPASS:-PASSWORD_PLACEHOLDER}
SUDO=""; [ "$(id -u)" = 0 ] || SUDO=sudo
if ! command -v mariadbd >/dev/null 2>&1 && ! command -v mysqld >/dev/null 2>&1; then
  $SUDO apt-get update -qq
  DEBIAN_FRONTEND=noninteractive $SUDO apt-get install -y -qq mariadb-server >/dev/null
fi
if ! $SUDO mariadb -e "SELECT 1" >/dev/null 2>&1; then
  $SUDO service mariadb start >/dev/null
  for i in $(seq 1 30); do $SUDO mariadb -e "SELECT 1" >/dev/null 2>&1 && break; sleep 1; done
fi
[ "$1" = --empty ] && $SUDO mariadb -e "DROP DATABASE IF EXISTS \`$DB\`"
$SUDO mariadb <<SQL
CREATE DATABASE IF NOT EXISTS \`$DB\` CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS '$DBUSER'@'localhost' IDENTIFIED BY '$DBPASS';
CREATE USER IF NOT EXISTS '$DBUSER'@'127.0.0.1' IDENTIFIED BY '$DBPASS';
GRANT ALL PRIVILEGES ON \`$DB\`.* TO '$DBUSER'@'localhost';
GRANT ALL PRIVILEGES ON \`$DB\`.* TO '$DBUSER'@'127.0.0.1';
FLUSH PRIVILEGES;
SQL
$SUDO mariadb "$DB" < schema.sql
$SUDO mariadb "$DB" < datos.sql
