#!/bin/bash
# Builds the page, starts MariaDB with the schema loaded into the database that src/web.config
# names, then fastcgi-mono-server4 (port FCGI_PORT) behind nginx (port PORT) serving src/.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
dotnet build src/App.vbproj
mysqladmin ping >/dev/null 2>&1 || service mariadb start
mysql -e "CREATE DATABASE IF NOT EXISTS inventory;
  CREATE USER IF NOT EXISTS 'inventory'@'localhost' IDENTIFIED BY 'inventory';
  GRANT ALL ON inventory.* TO 'inventory'@'localhost';"
mysql inventory < src/App_Data/Schema.sql

pkill -f "fastcgi-mono-server4.exe.*tcp:127.0.0.1:$FCGI_PORT" || true
nohup fastcgi-mono-server4 /applications=/:"$PWD/src/" /socket=tcp:127.0.0.1:$FCGI_PORT > /tmp/requisition-fastcgi.log 2>&1 &
sed -e "s/@PORT@/$PORT/" -e "s/@FCGI_PORT@/$FCGI_PORT/" -e "s|@ROOT@|$PWD/src|" nginx.conf > /tmp/requisition-nginx.conf
nginx -s stop -c /tmp/requisition-nginx.conf 2>/dev/null && sleep 1 || true
nginx -c /tmp/requisition-nginx.conf
for i in $(seq 60); do
  curl -s -o /dev/null "http://127.0.0.1:$PORT/Login.aspx" && break
  sleep 1
done
echo "Serving: open http://127.0.0.1:$PORT/Indent/IndentRequisition.aspx (sign-in stand-in at /Login.aspx)"
