#!/bin/bash
# Builds the page and starts MariaDB with the schema loaded into the database that
# src/web.config names.
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj
mysqladmin ping >/dev/null 2>&1 || service mariadb start
mysql -e "CREATE DATABASE IF NOT EXISTS inventory;
  CREATE USER IF NOT EXISTS 'inventory'@'localhost' IDENTIFIED BY 'inventory';
  GRANT ALL ON inventory.* TO 'inventory'@'localhost';"
mysql inventory < src/App_Data/Schema.sql
