#!/bin/bash
# Starts MariaDB if it is not running, creates the database and loads schema.sql,
# builds the site and serves it at http://127.0.0.1:8080/ until stopped.
set -e
cd "$(dirname "$0")"
mkdir -p .run
pids=()
trap 'kill "${pids[@]}" 2>/dev/null; wait' EXIT
trap 'exit 1' INT TERM
if ! mysqladmin ping --silent 2>/dev/null; then
  install -d -o mysql -g mysql /run/mysqld
  mariadbd --user=mysql > .run/mariadb.log 2>&1 & pids+=($!)
  until mysqladmin ping --silent 2>/dev/null; do sleep 1; done
fi
mysql -uroot <<'SQL'
CREATE DATABASE IF NOT EXISTS posbackoffice;
CREATE USER IF NOT EXISTS 'posbackoffice'@'localhost' IDENTIFIED BY 'posbackoffice';
GRANT ALL ON posbackoffice.* TO 'posbackoffice'@'localhost';
SQL
mysql -uroot posbackoffice < schema.sql
dotnet build src/POSBackOfficeSetting.vbproj
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 & pids+=($!)
nginx -p "$PWD/" -c nginx.conf -g 'daemon off;' & pids+=($!)
echo "Serving http://127.0.0.1:8080/"
wait
