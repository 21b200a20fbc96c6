#!/bin/bash
# Stand-in for SQL Server, database side: configures, starts and stops MariaDB (Debian's
# mariadb-server) and the TDS listener stubs/TdsServer (TdsServer.exe under mono, built by
# scripts/build.sh) that speaks to SqlClient on 127.0.0.1:1433 and hands everything to MariaDB.
#   db.sh setup   write the MariaDB configuration (lower_case_table_names=1, event scheduler on,
#                 127.0.0.1 only); a data directory made without that setting is moved aside to
#                 /var/lib/mysql.old-<time> and made anew with mariadb-install-db
#   db.sh start   (setup if not done yet) start MariaDB, create the SQL Server logins as MariaDB
#                 accounts and the empty databases TORRAVAN, master, MAGAZYN, master's system tables
#                 (master.sql), start TdsServer.exe
#   db.sh stop    stop TdsServer.exe and MariaDB
# Logs: /tmp/torravan-mariadb.log, /tmp/torravan-tds.log. Env: TDS_PORT (default 1433).
set -e
here=$(cd "$(dirname "$0")" && pwd)
conf=/etc/mysql/mariadb.conf.d/90-torravan.cnf
data=/var/lib/mysql
port=${TDS_PORT:-1433}
tdspid=/tmp/torravan-tds.pid

# login password, exactly as the code writes them
accounts=(
  '<DB_USER>' '<DB_PASSWORD>'          # Global.asax
  '<db-user>' '<db-password>'          # GlobalMod
  'shopdbuser' 'YOUR_DB_PASSWORD'     # Konfiguracja DodajCenniki
  'sa' 'Torravan1!'                    # the README's administrator login
)

answers() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

setup() {
  if mariadb-admin ping --silent >/dev/null 2>&1; then mariadb-admin shutdown; fi
  cat > "$conf" <<'CNF'
[mysqld]
lower_case_table_names = 1
event_scheduler = ON
bind-address = 127.0.0.1
port = 3306
character-set-server = utf8mb4
collation-server = utf8mb4_general_ci
CNF
  if [ ! -f "$data/torravan-lctn1" ]; then
    if [ -d "$data/mysql" ]; then mv "$data" "$data.old-$(date +%s)"; fi
    mkdir -p "$data" && chown mysql:mysql "$data"
    mariadb-install-db --user=mysql --datadir="$data" > /tmp/torravan-mariadb-install.log 2>&1
    touch "$data/torravan-lctn1"
  fi
}

start() {
  [ -f "$conf" ] && [ -f "$data/torravan-lctn1" ] || setup
  if ! mariadb-admin ping --silent >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    setsid mariadbd --user=mysql >> /tmp/torravan-mariadb.log 2>&1 < /dev/null &
    for i in $(seq 60); do mariadb-admin ping --silent >/dev/null 2>&1 && break; sleep 1; done
    mariadb-admin ping --silent >/dev/null 2>&1 || { echo "MariaDB did not start, see /tmp/torravan-mariadb.log"; exit 1; }
  fi
  sql=""
  for ((i = 0; i < ${#accounts[@]}; i += 2)); do
    u=${accounts[i]} p=${accounts[i+1]}
    for h in localhost 127.0.0.1; do
      sql+="CREATE USER IF NOT EXISTS '$u'@'$h' IDENTIFIED BY '$p'; ALTER USER '$u'@'$h' IDENTIFIED BY '$p';"
      sql+="GRANT ALL PRIVILEGES ON *.* TO '$u'@'$h' WITH GRANT OPTION;"
    done
  done
  sql+="CREATE DATABASE IF NOT EXISTS TORRAVAN; CREATE DATABASE IF NOT EXISTS master; CREATE DATABASE IF NOT EXISTS MAGAZYN;"
  mariadb -uroot -e "$sql"
  mariadb -uroot master < "$here/master.sql"
  if ! answers "$port"; then
    exe=$(ls -t "$here"/bin/*/net48/TdsServer.exe 2>/dev/null | head -1)
    [ -n "$exe" ] || { echo "TdsServer.exe is not built: dotnet build stubs/TdsServer/TdsServer.vbproj"; exit 1; }
    setsid mono "$exe" "$port" >> /tmp/torravan-tds.log 2>&1 < /dev/null &
    echo $! > "$tdspid"
    for i in $(seq 30); do answers "$port" && break; sleep 1; done
    answers "$port" || { echo "TdsServer did not start, see /tmp/torravan-tds.log"; exit 1; }
  fi
  echo "MariaDB and the SQL Server stand-in run on 127.0.0.1:$port"
}

stop() {
  if [ -f "$tdspid" ]; then kill "$(cat "$tdspid")" 2>/dev/null || true; rm -f "$tdspid"; fi
  if mariadb-admin ping --silent >/dev/null 2>&1; then mariadb-admin shutdown; fi
}

case "$1" in
  setup) setup ;;
  start) start ;;
  stop) stop ;;
  *) echo "usage: $0 setup|start|stop"; exit 2 ;;
esac
