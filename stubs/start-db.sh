#!/usr/bin/env bash
# Stand-in for SQL Server, used because none can run on these machines: starts MariaDB (data dir
# ${REPORTSPRO_DB_DIR:-/tmp/reportspro-db}), loads stubs/seed.sql once, then builds and starts the
# TDS server (stubs/SqlServer) on 127.0.0.1:${REPORTSPRO_SQL_PORT:-14330}. Idempotent.
set -euo pipefail
HERE=$(cd "$(dirname "$0")" && pwd)
DIR=${REPORTSPRO_DB_DIR:-/tmp/reportspro-db}
PORT=${REPORTSPRO_SQL_PORT:-14330}
SOCK=$DIR/mysqld.sock
export DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1 DOTNET_SKIP_FIRST_TIME_EXPERIENCE=1
mkdir -p "$DIR"
ping_db() { mariadb-admin --no-defaults --socket="$SOCK" -uroot ping >/dev/null 2>&1; }
port_open() { (exec 3<>"/dev/tcp/127.0.0.1/$PORT") 2>/dev/null; }

if [ ! -d "$DIR/data/mysql" ]; then
  mariadb-install-db --no-defaults --user=root --datadir="$DIR/data" --lower-case-table-names=1 \
    --auth-root-authentication-method=normal --skip-test-db >"$DIR/install.log" 2>&1
fi
if ! ping_db; then
  setsid mariadbd --no-defaults --user=root --datadir="$DIR/data" --socket="$SOCK" --skip-networking \
    --pid-file="$DIR/mariadb.pid" --log-error="$DIR/mariadb.log" --lower-case-table-names=1 \
    --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci </dev/null >/dev/null 2>&1 &
  for _ in $(seq 120); do ping_db && break; sleep 0.5; done
  ping_db || { echo "MariaDB did not start, see $DIR/mariadb.log" >&2; exit 1; }
fi
if [ ! -f "$DIR/seeded" ]; then
  mariadb --no-defaults --socket="$SOCK" -uroot <"$HERE/seed.sql"
  touch "$DIR/seeded"
fi

if ! port_open; then
  dotnet build "$HERE/SqlServer/SqlServer.vbproj" -c Release -o "$DIR/tds" -nologo -v q -clp:ErrorsOnly >"$DIR/build.log" 2>&1 \
    || { cat "$DIR/build.log" >&2; exit 1; }
  setsid dotnet "$DIR/tds/SqlServer.dll" "$PORT" "$SOCK" </dev/null >>"$DIR/tds.log" 2>&1 &
  echo $! >"$DIR/tds.pid"
  for _ in $(seq 120); do port_open && break; sleep 0.5; done
  port_open || { echo "TDS server did not start, see $DIR/tds.log" >&2; exit 1; }
fi
echo "SQL Server stand-in listening on 127.0.0.1:$PORT"
