#!/usr/bin/env bash
# Starts the evvalin database: Debian's MariaDB on 127.0.0.1:3306 with its own data folder
# (EVVALIN_DB_DIR, default /tmp/evvalin-db). Does nothing when the server already answers.
# A new data folder is initialised, and the schema (evvalin.sql) and seed rows (seed.sql) are
# loaded into it. Also makes the LTShare folders that config names, with the control center's reports.
# `db/start.sh stop` stops the server.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
dir="${EVVALIN_DB_DIR:-/tmp/evvalin-db}"
sock="$dir/mysqld.sock"
share=/tmp/evvalin-share

if [ "${1:-}" = stop ]; then
  mariadb-admin --no-defaults --socket="$sock" -uroot -ppassword shutdown
  exit 0
fi

mkdir -p "$share/Reports" "$share/ScreenShots" "$share/Transfer/Apps" "$share/WksInstall"
cp -n "$here/../003_MireVia/Reports/"*.rpt "$share/Reports/"

if mariadb --no-defaults -h127.0.0.1 -P3306 -uroot -ppassword -e 'select 1' evvalin >/dev/null 2>&1; then
  exit 0
fi
if mariadb-admin --no-defaults -h127.0.0.1 -P3306 ping >/dev/null 2>&1; then
  echo "Another MySQL server answers on 127.0.0.1:3306 (e.g. the mariadb service); stop it first." >&2
  exit 1
fi

user=()
[ "$(id -u)" = 0 ] && user=(--user=root)

fresh=0
if [ ! -d "$dir/data/mysql" ]; then
  mkdir -p "$dir"
  rm -rf "$dir/data"
  mariadb-install-db --no-defaults "${user[@]}" --datadir="$dir/data" --auth-root-authentication-method=normal \
    --skip-test-db >"$dir/install.log" 2>&1
  fresh=1
fi

setsid mariadbd --no-defaults "${user[@]}" --datadir="$dir/data" --socket="$sock" --pid-file="$dir/mysqld.pid" \
  --port=3306 --bind-address=127.0.0.1 --lower-case-table-names=1 --local-infile=1 --sql-mode='' \
  --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
  --log-error="$dir/error.log" </dev/null >/dev/null 2>&1 &

for _ in $(seq 1 60); do
  mariadb-admin --no-defaults --socket="$sock" ping >/dev/null 2>&1 && break
  sleep 1
done
if ! mariadb-admin --no-defaults --socket="$sock" ping >/dev/null 2>&1; then
  echo "MariaDB did not start; see $dir/error.log" >&2
  exit 1
fi

if [ "$fresh" = 1 ]; then
  if ! mariadb --no-defaults --socket="$sock" -uroot <"$here/evvalin.sql" \
     || ! mariadb --no-defaults --socket="$sock" -uroot <"$here/seed.sql"; then
    echo "Loading the schema failed; the data folder is removed so the next start begins again." >&2
    mariadb-admin --no-defaults --socket="$sock" -uroot shutdown 2>/dev/null \
      || mariadb-admin --no-defaults --socket="$sock" -uroot -ppassword shutdown
    rm -rf "$dir/data"
    exit 1
  fi
fi
