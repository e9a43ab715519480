#!/bin/bash
# Stand-in for the SQL Server Express instance the programs use: a MariaDB server (Debian
# package mariadb-server) on 127.0.0.1:3306 in MSSQL mode, data folder stubs/.db/, with the
# system database OneKey loaded from 001_telleDor/src/Data/OneKey.sql.
# Usage: bash stubs/db.sh start|stop|reset
set -e
PATH="$PATH:/usr/sbin:/usr/bin"
here="$(cd "$(dirname "$0")" && pwd)"
dir="$here/.db"
sql="$here/../001_telleDor/src/Data/OneKey.sql"
cli=(mariadb --no-defaults --socket="$dir/mysqld.sock" -u root)

running() { "${cli[@]}" -e 'SELECT 1' >/dev/null 2>&1; }

server() {
  running && return 0
  if [ ! -d "$dir/data/mysql" ]; then
    mkdir -p "$dir/data"
    mariadb-install-db --no-defaults --datadir="$dir/data" --user=root \
      --lower-case-table-names=1 --skip-test-db >"$dir/install.log" 2>&1
  fi
  mariadbd --no-defaults --datadir="$dir/data" --user=root \
    --bind-address=127.0.0.1 --port=3306 \
    --socket="$dir/mysqld.sock" --pid-file="$dir/mysqld.pid" --log-error="$dir/error.log" \
    --sql-mode=MSSQL --lower-case-table-names=1 --skip-grant-tables \
    </dev/null >/dev/null 2>&1 &
  for i in $(seq 120); do running && return 0; sleep 0.5; done
  echo "mariadbd did not answer; see $dir/error.log" >&2
  exit 1
}

case "$1" in
  start)
    server
    [ -n "$("${cli[@]}" -N -e "SHOW DATABASES LIKE 'onekey'")" ] || "${cli[@]}" < "$sql" ;;
  reset)
    server
    "${cli[@]}" -e 'DROP DATABASE IF EXISTS OneKey'
    "${cli[@]}" < "$sql" ;;
  stop)
    if running; then
      pid=$(cat "$dir/mysqld.pid")
      kill "$pid"
      while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
    fi ;;
  *)
    echo "usage: bash $0 start|stop|reset" >&2
    exit 2 ;;
esac
