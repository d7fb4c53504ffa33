#!/usr/bin/env bash
# Creates the program's two databases afresh and loads db/ into them through the SQL Server
# stand-in, one file at a time in a fixed order, stopping at the first file that fails:
#   master      create.sql
#   BRIDEMEX    tables.sql, rows.sql, procs/*.sql     (trading database, m_Constring)
#   BRIDEMEXAC  actables.sql, acrows.sql, acprocs/*.sql (accounts database, m_mthbase)
# SQLSERVER_LOAD is the loader command, run as: $SQLSERVER_LOAD load <database> <file.sql>
# (default: the stand-in built once, then dotnet run --no-build --project stubs/SqlServer --).
set -euo pipefail
export LC_ALL=C
cd "$(dirname "$0")/.."
if [ -z "${SQLSERVER_LOAD:-}" ]; then
  dotnet build stubs/SqlServer -nologo -v q -clp:ErrorsOnly
  SQLSERVER_LOAD="dotnet run --no-build --project stubs/SqlServer --"
fi
load() {
  local db=$1 f
  shift
  for f in "$@"; do
    [ -e "$f" ] || continue
    echo "$db < $f"
    $SQLSERVER_LOAD load "$db" "$f" || { echo "db/load.sh: $f failed in $db" >&2; exit 1; }
  done
}
load master db/create.sql
load BRIDEMEX db/tables.sql db/rows.sql db/procs/*.sql
load BRIDEMEXAC db/actables.sql db/acrows.sql db/acprocs/*.sql
