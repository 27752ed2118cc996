#!/bin/sh
# Starts MariaDB on 127.0.0.1:3306 where it is not running, creates the program's user (the one
# that dc.ini names, with the right to SET GLOBAL) and loads schema.sql where it is not loaded.
set -e
cd "$(dirname "$0")"
if ! mysqladmin ping --silent 2>/dev/null; then
  service mariadb start >/dev/null
fi
mariadb -u root <<'SQL'
CREATE USER IF NOT EXISTS 'mypcu'@'localhost' IDENTIFIED BY 'mypcu2020';
CREATE USER IF NOT EXISTS 'mypcu'@'127.0.0.1' IDENTIFIED BY 'mypcu2020';
GRANT ALL ON mypcu2020.* TO 'mypcu'@'localhost', 'mypcu'@'127.0.0.1';
GRANT ALL ON his43.* TO 'mypcu'@'localhost', 'mypcu'@'127.0.0.1';
GRANT SUPER ON *.* TO 'mypcu'@'localhost', 'mypcu'@'127.0.0.1';
SQL
mariadb -u root < schema.sql
