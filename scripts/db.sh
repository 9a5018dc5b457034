#!/usr/bin/env bash
# Starts MariaDB for Esperanto when none answers on the configured port (data folder outside the
# repository), creates the database and its user, and loads 004_ModelEsperanto/sql/Esperanto.sql afresh.
# With --keep, an existing database is left as it is and only a new one is loaded.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
port=${ESPERANTO_DB_PORT:-3307}
data=${ESPERANTO_DB_DIR:-/tmp/esperanto-mariadb}
sock=$data/mariadb.sock
sql() { mariadb --socket="$sock" -uroot "$@"; }

if ! mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$data/mysql" ]; then
    mkdir -p "$data"
    mariadb-install-db --user=root --datadir="$data" >"$data/install.log" 2>&1
  fi
  setsid mariadbd --datadir="$data" --socket="$sock" --port="$port" --bind-address=127.0.0.1 --user=root \
    --pid-file="$data/mariadb.pid" --log-error="$data/error.log" </dev/null >/dev/null 2>&1 &
  for _ in $(seq 60); do
    mariadb-admin --socket="$sock" -uroot ping >/dev/null 2>&1 && break
    sleep 1
  done
fi

if [ "${1:-}" = "--keep" ] && [ -n "$(sql -N -e "SHOW DATABASES LIKE 'Esperanto'")" ]; then
  echo "MariaDB on 127.0.0.1:$port, database Esperanto kept"
  exit 0
fi
sql -e "DROP DATABASE IF EXISTS Esperanto; CREATE DATABASE Esperanto CHARACTER SET utf8mb4;
        CREATE USER IF NOT EXISTS 'esperanto'@'127.0.0.1' IDENTIFIED BY 'esperanto';
        GRANT ALL ON Esperanto.* TO 'esperanto'@'127.0.0.1';"
sql Esperanto <"$root/004_ModelEsperanto/sql/Esperanto.sql"
echo "MariaDB on 127.0.0.1:$port, database Esperanto loaded"
