#!/usr/bin/env bash
# Stand-in for SQL Server, used because none can run on these machines: stops the TDS server and
# MariaDB started by start-db.sh (by their pid files). Data stays in the data dir.
DIR=${REPORTSPRO_DB_DIR:-/tmp/reportspro-db}
for f in tds.pid mariadb.pid; do
  if [ -f "$DIR/$f" ]; then
    pid=$(cat "$DIR/$f")
    kill "$pid" 2>/dev/null && for _ in $(seq 60); do kill -0 "$pid" 2>/dev/null || break; sleep 0.5; done
    rm -f "$DIR/$f"
  fi
done
exit 0
