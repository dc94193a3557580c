#!/bin/bash
# Makes company CODE's databases afresh through the SQL Server stand-in (stubs/SqlServer/start.sh must have run, on
# port SQLPORT, default 14330): <CODE>MAIN from Main.sql and MainRows.sql through its loader, with the files' $(...)
# placeholders filled in; then the current April-March year <CODE><yy><yy> and its copy <CODE>BK<yy><yy>, with the
# year's sksunyear row, through the setup tool's stand-in SKDATASETUP.EXE of src's build (dotnet build src first).
# Usage: bash src/Database/setup.sh CODE   (SKID as for the program: its last 4 characters are the node id)
set -e
CODE=$(echo "${1:?company code}" | tr a-z A-Z); HERE=$(cd "$(dirname "$0")" && pwd)
D=${OBVARIO_MARIADB_DIR:-/tmp/obvario-mariadb}
Y=$(date +%Y); [ "$(date +%-m)" -gt 3 ] || Y=$((Y-1))
YC=$(printf '%02d%02d' $((Y%100)) $(((Y+1)%100))); NODE=${SKID:-0001}; NODE=${NODE: -4}
T=$(mktemp -d)
for f in "$HERE"/*.sql; do
  sed -e "s/\$(COMPCODE)/$CODE/g; s/\$(NODEID)/$NODE/g" "$f" >"$T/${f##*/}"
done
load() { mariadb --no-defaults --socket="$D/mysqld.sock" -e "DROP DATABASE IF EXISTS \`$1\`"
         MARIADB_SOCKET="$D/mysqld.sock" dotnet "$HERE/../../stubs/SqlServer/bin/Release/net10.0/SqlServer.dll" load "$@"; }
load "${CODE}MAIN" "$T/Main.sql" "$T/MainRows.sql"
mariadb --no-defaults --socket="$D/mysqld.sock" -e "DROP DATABASE IF EXISTS \`$CODE$YC\`; DROP DATABASE IF EXISTS \`${CODE}BK$YC\`"
# The tool works in its folder: jewellers.txt (company, server, sa password) and the year files are there.
printf 'Setting    :%s\n' "$CODE" "" "" "" "" "" "" "" "" "" "" "127.0.0.1,${SQLPORT:-14330}" sa >"$T/jewellers.txt"
(cd "$T" && mono "$HERE/../bin/Debug/net48/SKDATASETUP.EXE" $Y)
rm -r "$T"
echo "Databases ${CODE}MAIN, $CODE$YC, ${CODE}BK$YC loaded"
