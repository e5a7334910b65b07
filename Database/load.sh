#!/bin/sh
# (Re)creates the database belvonia, its user callcenter/callcenter and its read-only user
# callcenter_read/callcenter_read, then loads the .sql files of this folder in name order, as root
# over the local socket.
set -e
cd "$(dirname "$0")"
mariadb <<'SQL'
DROP DATABASE IF EXISTS belvonia;
CREATE DATABASE belvonia DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS 'callcenter'@'127.0.0.1' IDENTIFIED BY 'callcenter';
CREATE USER IF NOT EXISTS 'callcenter'@'localhost' IDENTIFIED BY 'callcenter';
GRANT ALL PRIVILEGES ON belvonia.* TO 'callcenter'@'127.0.0.1';
GRANT ALL PRIVILEGES ON belvonia.* TO 'callcenter'@'localhost';
CREATE USER IF NOT EXISTS 'callcenter_read'@'127.0.0.1' IDENTIFIED BY 'callcenter_read';
CREATE USER IF NOT EXISTS 'callcenter_read'@'localhost' IDENTIFIED BY 'callcenter_read';
GRANT SELECT ON belvonia.* TO 'callcenter_read'@'127.0.0.1';
GRANT SELECT ON belvonia.* TO 'callcenter_read'@'localhost';
FLUSH PRIVILEGES;
SQL
for f in [0-9]*.sql; do
  echo "loading $f"
  mariadb --default-character-set=utf8mb4 belvonia < "$f"
done
