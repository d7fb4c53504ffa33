#!/usr/bin/env bash
# Starts what the program needs: PostgreSQL, the SQL Server stand-in (with db/ loaded into a
# database) and the other stand-ins in stubs/. Idempotent; run as root or as a user who
# may start the PostgreSQL cluster. Stops nothing: `bash services.sh stop` does that.
set -euo pipefail
cd "$(dirname "$0")"
run=/tmp/bridemex-run
mkdir -p "$run"

if [ "${1:-}" = stop ]; then
  for p in "$run"/*.pid; do [ -f "$p" ] && kill "$(cat "$p")" 2>/dev/null || true; rm -f "$p"; done
  exit 0
fi

# PostgreSQL: Debian's cluster, a superuser role and a fresh database for the stand-in.
ver=$(ls /usr/lib/postgresql | sort -n | tail -1)
[ -d "/etc/postgresql/$ver/main" ] || pg_createcluster "$ver" main
pg_ctlcluster "$ver" main status >/dev/null 2>&1 || pg_ctlcluster "$ver" main start
as_pg() { if [ "$(id -u)" = 0 ]; then su postgres -c "$1"; else sh -c "$1"; fi; }
as_pg "psql -qtAc \"select 1 from pg_roles where rolname='bridemex'\" | grep -q 1 || psql -qc \"create role bridemex login superuser password 'bridemex'\""

# The SQL Server stand-in.
dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo -o "$run/sqlserver" >/dev/null
if [ -f "$run/sqlserver.pid" ] && kill -0 "$(cat "$run/sqlserver.pid")" 2>/dev/null; then
  kill "$(cat "$run/sqlserver.pid")"; sleep 1
fi
# db/ is loaded into a new database the first time, and again on `services.sh --fresh`.
if [ "${1:-}" = --fresh ] || ! as_pg "psql -lqt" | cut -d'|' -f1 | grep -qw bridemex; then
  as_pg "dropdb --if-exists bridemex && createdb -O bridemex bridemex"
  SQLSERVER_LOAD="dotnet $run/sqlserver/SqlServer.dll --settings stubs/SqlServer/sqlserver.settings" bash db/load.sh
fi
nohup dotnet "$run/sqlserver/SqlServer.dll" --settings stubs/SqlServer/sqlserver.settings serve >"$run/sqlserver.log" 2>&1 &
echo $! >"$run/sqlserver.pid"
for i in $(seq 1 60); do (echo >/dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.5; done
(echo >/dev/tcp/127.0.0.1/1433) 2>/dev/null || { cat "$run/sqlserver.log"; exit 1; }

# The SMTP stand-in (App.config's MailServer names it): writes each mail to a file.
dotnet build stubs/Smtp/Smtp.vbproj -v q -nologo -o "$run/smtp" >/dev/null
if [ -f "$run/smtp.pid" ] && kill -0 "$(cat "$run/smtp.pid")" 2>/dev/null; then
  kill "$(cat "$run/smtp.pid")"; sleep 1
fi
nohup dotnet "$run/smtp/Smtp.dll" stubs/Smtp/smtp.settings >"$run/smtp.log" 2>&1 &
echo $! >"$run/smtp.pid"
# The GST e-invoice service stand-in (port in its settings; src/App.config's EInvoiceUrl names it).
dotnet build stubs/EInvoice/EInvoice.vbproj -v q -nologo -o "$run/einvoice" >/dev/null
if [ -f "$run/einvoice.pid" ] && kill -0 "$(cat "$run/einvoice.pid")" 2>/dev/null; then
  kill "$(cat "$run/einvoice.pid")"; sleep 1
fi
nohup dotnet "$run/einvoice/EInvoice.dll" --settings stubs/EInvoice/einvoice.settings >"$run/einvoice.log" 2>&1 &
echo $! >"$run/einvoice.pid"
echo "services: up"
