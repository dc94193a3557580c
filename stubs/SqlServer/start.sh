#!/bin/bash
# Starts the SQL Server stand-in on 127.0.0.1:PORT (default 14330) and, if it is not running, MariaDB behind it:
# its own data directory (OBVARIO_MARIADB_DIR, default /tmp/obvario-mariadb), lower_case_table_names=1 (set when
# the data directory is made, as MariaDB needs), socket only; the stand-in connects through it as root.
set -e
PORT=${1:-14330}
D=${OBVARIO_MARIADB_DIR:-/tmp/obvario-mariadb}
HERE=$(cd "$(dirname "$0")" && pwd)
OPTS="--no-defaults --user=root --datadir=$D/data --socket=$D/mysqld.sock --skip-networking --lower-case-table-names=1
 --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci"
mkdir -p "$D"
if ! mariadb-admin --no-defaults --socket="$D/mysqld.sock" ping >/dev/null 2>&1; then
  [ -d "$D/data/mysql" ] || mariadb-install-db $OPTS --auth-root-authentication-method=socket >"$D/install.log" 2>&1
  nohup mariadbd $OPTS --pid-file="$D/mysqld.pid" --log-error="$D/mysqld.err" >/dev/null 2>&1 &
  for i in $(seq 60); do mariadb-admin --no-defaults --socket="$D/mysqld.sock" ping >/dev/null 2>&1 && break; sleep 1; done
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null; then
  dotnet build "$HERE/SqlServer.vbproj" -c Release -nologo -v q >"$D/build.log" 2>&1 || { cat "$D/build.log"; exit 1; }
  MARIADB_SOCKET="$D/mysqld.sock" nohup dotnet "$HERE/bin/Release/net10.0/SqlServer.dll" "$PORT" >"$D/sqlserver.log" 2>&1 &
  for i in $(seq 60); do (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && break; sleep 1; done
fi
(exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && echo "SQL Server stand-in on 127.0.0.1,$PORT (MariaDB socket $D/mysqld.sock)"
