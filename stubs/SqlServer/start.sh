#!/bin/bash
# Starts the SQL Server stand-in: a PostgreSQL cluster of its own (stores and computes everything) and the
# TDS server on 127.0.0.1:1433 that the program's SqlClient talks to. Safe to run again; run as root.
# Usage: start.sh [schema script folder] [catalog to prepare ...]   (default: src/Database, DB_Deposito)
# To run a changed stand-in: kill $(cat /var/tmp/syrevel-sqlserver.pid), then run this again.
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
SCRIPTS=$(cd "${1:-$HERE/../../src/Database}" 2>/dev/null && pwd || echo "${1:-$HERE/../../src/Database}")
shift || true
CATALOGS=${*:-DB_Deposito}
PGDATA=${SYREVEL_PGDATA:-/var/tmp/syrevel-pg}
PGPORT=${SYREVEL_PGPORT:-5433}
LOG=${SYREVEL_SQLLOG:-/var/tmp/syrevel-sqlserver.log}
OUT=/var/tmp/syrevel-sqlserver-bin

up() { (exec 3<>/dev/tcp/${2:-127.0.0.1}/"$1") 2>/dev/null; }

PGBIN=$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)
if [ -z "$PGBIN" ] || ! ls /usr/share/postgresql/*/extension/citext.control >/dev/null 2>&1; then
  apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y postgresql
  PGBIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)
fi
command -v dotnet >/dev/null || { echo "dotnet SDK (10) is needed to build the stand-in" >&2; exit 1; }

if [ ! -f "$PGDATA/PG_VERSION" ]; then
  mkdir -p "$PGDATA" && chown postgres:postgres "$PGDATA" && chmod 700 "$PGDATA"
  runuser -u postgres -- "$PGBIN/initdb" -D "$PGDATA" -U postgres -E UTF8 --locale=C.UTF-8 --auth=trust >/dev/null
  cat >> "$PGDATA/postgresql.conf" <<CONF
listen_addresses = '127.0.0.1'
port = $PGPORT
max_connections = 500
datestyle = 'iso, dmy'
unix_socket_directories = '$PGDATA'
CONF
fi
if ! up "$PGPORT"; then
  runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" -l "$PGDATA/server.log" -w -t 60 start >/dev/null
fi

# The store's server on 127.0.0.1; the other store's (branch replication, CAProd) on 127.0.0.2, same scripts,
# its catalogs kept as filial_<catalog>.
for host in 127.0.0.1 127.0.0.2; do
  if ! up 1433 $host; then
    [ -f "$OUT/SqlServerStandIn.dll" ] && [ -n "$BUILT" ] || { dotnet build "$HERE/SqlServer.vbproj" -nologo -v q -c Release -o "$OUT" >"$OUT.build.log" 2>&1 || { cat "$OUT.build.log" >&2; exit 1; }; BUILT=1; }
    pre=$([ $host = 127.0.0.1 ] || echo filial_)
    SQLHOST=$host SQLDBPREFIX=$pre PG_DUMP="$PGBIN/pg_dump" setsid nohup dotnet "$OUT/SqlServerStandIn.dll" "$SCRIPTS" "$PGPORT" $CATALOGS >>"$LOG" 2>&1 < /dev/null &
    echo $! > /var/tmp/syrevel-sqlserver${pre:+-filial}.pid
    for i in $(seq 1 240); do up 1433 $host && break; sleep 0.5; done
    up 1433 $host || { echo "SQL Server stand-in did not start on $host; see $LOG" >&2; tail -20 "$LOG" >&2; exit 1; }
  fi
done
echo "SQL Server stand-ins on 127.0.0.1:1433 and 127.0.0.2:1433 (PostgreSQL $PGPORT, data $PGDATA, log $LOG)"
