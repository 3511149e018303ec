#!/usr/bin/env bash
# Starts a plain MariaDB on 127.0.0.1 (port MARIADB_PORT, default 3306) with its own data directory, for 011_test's
# MySQL jobs (stubs/MySQLDriverCS) and their tests; does nothing when one already answers there.
# Needs Debian's mariadb-server (.ci/run installs it); the service scripts are not used.
set -euo pipefail
dir=${MARIADB_DIR:-${TMPDIR:-/tmp}/tools-mariadb}
port=${MARIADB_PORT:-3306}
PATH=$PATH:/usr/sbin
ping() { mariadb-admin --protocol=tcp -h127.0.0.1 -P"$port" -uroot --connect-timeout=2 ping >/dev/null 2>&1; }
ping && exit 0
mkdir -p "$dir"
user=()
if [ "$(id -u)" = 0 ]; then user=(--user=root); fi
if [ ! -d "$dir/data/mysql" ]; then
  mariadb-install-db --datadir="$dir/data" "${user[@]}" --auth-root-authentication-method=normal --skip-test-db >"$dir/install.log" 2>&1
fi
nohup mariadbd --no-defaults --datadir="$dir/data" --bind-address=127.0.0.1 --port="$port" --socket="$dir/mysqld.sock" \
  --pid-file="$dir/mariadbd.pid" --log-error="$dir/error.log" "${user[@]}" >/dev/null 2>&1 &
for _ in $(seq 1 60); do
  ping && exit 0
  sleep 0.5
done
echo "MariaDB did not start; see $dir/error.log" >&2
exit 1
