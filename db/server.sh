#!/usr/bin/env bash
# Starts the program's MariaDB on 127.0.0.1 (own data directory, lower_case_table_names=1) when it
# is not running, and creates and loads the database when it is absent.
#   db/server.sh start     start the server (and load the database when absent)
#   db/server.sh reload    drop the database and load schema.sql and seed.sql again
#   db/server.sh stop      stop the server this script started
# Port, database, user and password come from src/NorlaVia.ini (or the file NORLAVIA_INI names).
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
ini=${NORLAVIA_INI:-$here/../src/NorlaVia.ini}
setting() { sed -n "s/^$1=//p" "$ini" | tr -d '\r' | head -n1; }
PORT=$(setting Porta); DB=$(setting BancoDados); DBUSER=$(setting Usuario); DBPASS=$(setting Senha)
DATADIR=${NORLAVIA_DB_DIR:-/tmp/norlavia-mariadb}
SOCK="$DATADIR/mysqld.sock"
client() { mariadb --socket="$SOCK" -uroot "$@"; }

running() { [ -S "$SOCK" ] && mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1; }

start() {
  if ! running; then
    if [ ! -d "$DATADIR/mysql" ]; then
      mkdir -p "$DATADIR"
      mariadb-install-db --datadir="$DATADIR" --user="$(id -un)" \
        --auth-root-authentication-method=normal >"$DATADIR/install.log" 2>&1
    fi
    mariadbd --no-defaults --datadir="$DATADIR" --socket="$SOCK" --port="$PORT" \
      --bind-address=127.0.0.1 --lower-case-table-names=1 --user="$(id -un)" \
      --pid-file="$DATADIR/mysqld.pid" --log-error="$DATADIR/error.log" \
      --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci >/dev/null 2>&1 &
    for _ in $(seq 1 60); do running && break; sleep 1; done
    running || { echo "MariaDB did not start; see $DATADIR/error.log" >&2; exit 1; }
  fi
  if [ -z "$(client -N -e "SHOW DATABASES LIKE '$DB'")" ]; then load; fi
}

load() {
  client -e "DROP DATABASE IF EXISTS \`$DB\`; CREATE DATABASE \`$DB\` CHARACTER SET utf8mb4;
    CREATE USER IF NOT EXISTS '$DBUSER'@'127.0.0.1' IDENTIFIED BY '$DBPASS';
    CREATE USER IF NOT EXISTS '$DBUSER'@'localhost' IDENTIFIED BY '$DBPASS';
    GRANT ALL ON \`$DB\`.* TO '$DBUSER'@'127.0.0.1'; GRANT ALL ON \`$DB\`.* TO '$DBUSER'@'localhost';"
  client "$DB" < "$here/schema.sql"
  for f in "$here"/schema_*.sql; do [ -f "$f" ] && client "$DB" < "$f"; done
  client "$DB" < "$here/seed.sql"
}

stop() {
  if running; then mariadb-admin --socket="$SOCK" -uroot shutdown; fi
}

case "${1:-start}" in
  start) start ;;
  reload) running || start; load ;;
  stop) stop ;;
  *) echo "usage: $0 start|reload|stop" >&2; exit 2 ;;
esac
