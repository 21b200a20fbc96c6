#!/usr/bin/env bash
# The README's start command: MariaDB and the SQL Server stand-in with the databases, the SMTP
# stand-in, and nginx + fastcgi-mono-server4 serving the site on http://127.0.0.1:8080/.
# Run scripts/test.sh (or install.sh and build.sh) first.
# Env (one more instance beside the first, e.g. a second work tree): TORRAVAN_PORT (8080),
# TORRAVAN_FCGI_PORT (9000), TORRAVAN_DB (torravan, the shop database the site's settings name).
set -e
cd "$(dirname "$0")/.."
top=$(pwd)
port=${TORRAVAN_PORT:-8080} fcgi=${TORRAVAN_FCGI_PORT:-9000} db=${TORRAVAN_DB:-torravan}
bash scripts/site.sh
bash stubs/TdsServer/db.sh start

# The databases from the project's own scripts, the first time: batches split on GO lines, in the
# session mode the SQL Server stand-in uses.
runsql() { # database script
  { echo "SET sql_mode=MSSQL;"; echo "DELIMITER ;;"; sed 's/\r$//; s/^[Gg][Oo][ \t]*$/;;/' "$2"; echo ";;"; } |
    mariadb --default-character-set=utf8mb4 "$1"
}
# The warehouse database stand-in first: the shop's first start replicates from it.
if [ -z "$(mariadb -N -e "SHOW TABLES FROM MAGAZYN LIKE 'artykul'")" ]; then
  runsql MAGAZYN stubs/Magazyn/magazyn.sql
fi
runsql master stubs/Magazyn/master.sql
sed -i "s#<bazasklep>.*</bazasklep>#<bazasklep>$db</bazasklep>#" site/App_Data/ustawienia.xml
mariadb -e "CREATE DATABASE IF NOT EXISTS $db"
if [ -z "$(mariadb -N -e "SHOW TABLES FROM $db LIKE 'wersja'")" ]; then
  runsql "$db" 004_preinstall/sql/install.sql
fi
runsql master 005_TworzenieMasterObjects/src/Resources/installscript.sql

if ! pgrep -f "aiosmtpd -n -l 127.0.0.1:2525" >/dev/null; then
  nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 > /tmp/torravan-smtp.log 2>&1 &
fi

pkill -f "socket=tcp:127.0.0.1:$fcgi" || true
# The old host must have let go of its port before the new one binds it.
for i in $(seq 1 100); do pgrep -f "socket=tcp:127.0.0.1:$fcgi" >/dev/null || break; sleep 0.1; done
pkill -9 -f "socket=tcp:127.0.0.1:$fcgi" && sleep 0.5 || true
if [ -f /tmp/torravan-nginx$port.pid ]; then
  pid=$(cat /tmp/torravan-nginx$port.pid); kill "$pid" 2>/dev/null || true
  while kill -0 "$pid" 2>/dev/null; do sleep 0.1; done
fi
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$top/site" /socket=tcp:127.0.0.1:$fcgi \
  /printlog=true > /tmp/torravan-fastcgi$port.log 2>&1 &
sed "s#SITE#$top/site#; s#8080#$port#; s#9000#$fcgi#" scripts/nginx.conf > /tmp/torravan-nginx$port.conf
nginx -c /tmp/torravan-nginx$port.conf
for i in $(seq 1 60); do
  [ "$(curl -s -o /dev/null -w "%{http_code}" http://127.0.0.1:$port/Info/blad.aspx)" = 502 ] || break
  sleep 1
done
echo "site on http://127.0.0.1:$port/ (logs: /tmp/torravan-*.log, site/App_Data/log.txt)"
