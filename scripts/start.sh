#!/usr/bin/env bash
# The README's start command: MariaDB and the SQL Server stand-in with the databases, the SMTP
# stand-in, and nginx + fastcgi-mono-server4 serving the site on http://127.0.0.1:8080/.
# Run scripts/test.sh (or install.sh and build.sh) first.
set -e
cd "$(dirname "$0")/.."
top=$(pwd)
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
if [ -z "$(mariadb -N -e "SHOW TABLES FROM torravan LIKE 'wersja'")" ]; then
  runsql torravan 004_preinstall/sql/install.sql
fi
runsql master 005_TworzenieMasterObjects/src/Resources/installscript.sql

if ! pgrep -f "aiosmtpd -n -l 127.0.0.1:2525" >/dev/null; then
  nohup python3 -m aiosmtpd -n -l 127.0.0.1:2525 > /tmp/torravan-smtp.log 2>&1 &
fi

pkill -f fastcgi-mono-server4 || true
[ -f /tmp/torravan-nginx.pid ] && kill "$(cat /tmp/torravan-nginx.pid)" 2>/dev/null || true
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$top/site" /socket=tcp:127.0.0.1:9000 \
  /printlog=true > /tmp/torravan-fastcgi.log 2>&1 &
sed "s#SITE#$top/site#" scripts/nginx.conf > /tmp/torravan-nginx.conf
nginx -c /tmp/torravan-nginx.conf
for i in $(seq 1 60); do
  [ "$(curl -s -o /dev/null -w "%{http_code}" http://127.0.0.1:8080/Info/blad.aspx)" = 502 ] || break
  sleep 1
done
echo "site on http://127.0.0.1:8080/ (logs: /tmp/torravan-*.log, site/App_Data/log.txt)"
