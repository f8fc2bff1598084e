#!/usr/bin/env bash
# Services for NORVEDEX's stand-ins: the SQL Server stand-in (stubs/SqlServerStandIn, a TDS server
# written for this project) and the MariaDB server it hands every statement to.
#   bash stubs/services.sh start   MariaDB up (started if it does not answer), MariaDB account
#                                  sa / Sa-pass1 ensured, stand-in built and started on
#                                  127.0.0.1:${STANDIN_PORT:-1433}; waits until it accepts connections.
#   bash stubs/services.sh stop    stops the stand-in; MariaDB is left running.
# Needs: mariadb-server, the .NET SDK (net10.0). Log: /tmp/standin.log, pid: /tmp/standin.pid.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
port=${STANDIN_PORT:-1433}
pidfile=/tmp/standin.pid
log=/tmp/standin.log

port_open() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
running() { [ -f "$pidfile" ] && kill -0 "$(cat "$pidfile")" 2>/dev/null; }

case "${1:-}" in
start)
  if ! mariadb-admin ping --silent >/dev/null 2>&1; then
    echo "starting MariaDB"
    service mariadb start >/dev/null 2>&1 || { (mysqld_safe >/tmp/mariadb-safe.log 2>&1 &); }
    for _ in $(seq 60); do mariadb-admin ping --silent >/dev/null 2>&1 && break; sleep 1; done
    mariadb-admin ping --silent >/dev/null 2>&1 || { echo "MariaDB did not start" >&2; exit 1; }
  fi
  mariadb -uroot <<'SQL'
CREATE USER IF NOT EXISTS 'sa'@'localhost' IDENTIFIED BY 'Sa-pass1';
CREATE USER IF NOT EXISTS 'sa'@'127.0.0.1' IDENTIFIED BY 'Sa-pass1';
GRANT ALL PRIVILEGES ON *.* TO 'sa'@'localhost' WITH GRANT OPTION;
GRANT ALL PRIVILEGES ON *.* TO 'sa'@'127.0.0.1' WITH GRANT OPTION;
SQL
  if running && port_open "$port"; then echo "SQL Server stand-in already running on port $port (pid $(cat $pidfile))"; exit 0; fi
  if port_open "$port"; then echo "port $port is taken by another program" >&2; exit 1; fi
  echo "building the SQL Server stand-in"
  dotnet build -c Release -nologo -v q "$here/SqlServerStandIn/SqlServerStandIn.vbproj" >/tmp/standin-build.log 2>&1 \
    || { cat /tmp/standin-build.log >&2; echo "stand-in build failed" >&2; exit 1; }
  nohup dotnet "$here/SqlServerStandIn/bin/Release/net10.0/SqlServerStandIn.dll" "$port" >>"$log" 2>&1 &
  echo $! >"$pidfile"
  for _ in $(seq 60); do port_open "$port" && break; running || break; sleep 0.5; done
  port_open "$port" || { tail -20 "$log" >&2; echo "SQL Server stand-in did not start" >&2; exit 1; }
  echo "SQL Server stand-in listening on 127.0.0.1:$port (pid $(cat $pidfile), log $log)"
  ;;
stop)
  if running; then kill "$(cat "$pidfile")"; echo "SQL Server stand-in stopped"; fi
  rm -f "$pidfile"
  ;;
*) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
