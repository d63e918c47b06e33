#!/bin/bash
# Builds the page, copies jQuery, jQuery UI and its cupertino theme (npm) into src/jqueryui/,
# starts MariaDB with the schema loaded into the database that src/web.config names, then
# fastcgi-mono-server4 (port FCGI_PORT) behind nginx (port PORT) serving src/.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
dotnet build src/App.vbproj
npm install --no-audit --no-fund
mkdir -p src/jqueryui/js src/jqueryui/css/cupertino
cp node_modules/jquery/dist/jquery.min.js node_modules/jquery-ui/dist/jquery-ui.min.js src/jqueryui/js/
cp node_modules/jquery-ui-themes/themes/cupertino/jquery-ui.min.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
cp -r node_modules/jquery-ui-themes/themes/cupertino/images src/jqueryui/css/cupertino/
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
  curl -sf -o /dev/null "http://127.0.0.1:$PORT/Login.aspx" && break
  sleep 1
done
echo "Serving: open http://127.0.0.1:$PORT/Indent/IndentRequisition.aspx (sign-in stand-in at /Login.aspx)"
