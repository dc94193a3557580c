#!/bin/bash
# Makes company CODE's databases afresh through the SQL Server stand-in's loader (stubs/SqlServer/start.sh must
# have run): <CODE>MAIN from Main.sql and MainRows.sql, the current April-March year <CODE><yy><yy> and its copy
# <CODE>BK<yy><yy> from Year.sql and YearRows.sql, with the files' $(...) placeholders filled in.
# Usage: bash src/Database/setup.sh CODE   (SKID as for the program: its last 4 characters are the node id)
set -e
CODE=$(echo "${1:?company code}" | tr a-z A-Z); HERE=$(cd "$(dirname "$0")" && pwd)
D=${OBVARIO_MARIADB_DIR:-/tmp/obvario-mariadb}
Y=$(date +%Y); [ "$(date +%-m)" -gt 3 ] || Y=$((Y-1))
YC=$(printf '%02d%02d' $((Y%100)) $(((Y+1)%100))); NODE=${SKID:-0001}; NODE=${NODE: -4}
T=$(mktemp -d)
for f in "$HERE"/*.sql; do
  sed -e "s/\$(COMPCODE)/$CODE/g; s/\$(FROMYEAR)/$Y/g; s/\$(TOYEAR)/$((Y+1))/g; s/\$(NODEID)/$NODE/g; s/\$(YEARCONTROL)/$YC/g" "$f" >"$T/${f##*/}"
done
load() { mariadb --no-defaults --socket="$D/mysqld.sock" -e "DROP DATABASE IF EXISTS \`$1\`"
         MARIADB_SOCKET="$D/mysqld.sock" dotnet "$HERE/../../stubs/SqlServer/bin/Release/net10.0/SqlServer.dll" load "$@"; }
load "${CODE}MAIN" "$T/Main.sql" "$T/MainRows.sql"
load "$CODE$YC" "$T/Year.sql" "$T/YearRows.sql"
load "${CODE}BK$YC" "$T/Year.sql" "$T/YearRows.sql"
rm -r "$T"
echo "Databases ${CODE}MAIN, $CODE$YC, ${CODE}BK$YC loaded"
