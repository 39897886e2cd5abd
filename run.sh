#!/usr/bin/env bash
# bash run.sh start : builds, starts PostgreSQL and the SQL Server stand-in, loads the database script, runs the program
# bash run.sh test  : builds, starts the services on a fresh database and runs the tests under Xvfb
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
PGDATA=$ROOT/.pgdata
PGPORT=54329
SQLPORT=14330
export MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
mode=${1:-start}
DB=torvarex
[ "$mode" = test ] && DB=torvarex_test
PGCONN="Host=127.0.0.1;Port=$PGPORT;Username=postgres;Database=$DB"

asPostgres() { if [ "$(id -u)" = 0 ]; then su postgres -c "$*"; else bash -c "$*"; fi; }

start_pg() {
  if [ ! -f "$PGDATA/PG_VERSION" ]; then
    mkdir -p "$PGDATA"
    [ "$(id -u)" = 0 ] && chown postgres "$PGDATA"
    asPostgres "initdb -D '$PGDATA' -A trust -U postgres -E UTF8 --locale=C.UTF-8 >/dev/null"
  fi
  asPostgres "pg_ctl -D '$PGDATA' status >/dev/null" ||
    asPostgres "pg_ctl -D '$PGDATA' -l '$PGDATA/server.log' -w -o \"-c listen_addresses=127.0.0.1 -p $PGPORT -k '$PGDATA'\" start >/dev/null"
  if [ "$mode" = test ]; then asPostgres "dropdb -h 127.0.0.1 -p $PGPORT -U postgres --if-exists --force $DB"; fi
  asPostgres "psql -h 127.0.0.1 -p $PGPORT -U postgres -tAc \"SELECT 1 FROM pg_database WHERE datname='$DB'\" | grep -q 1" ||
    { asPostgres "createdb -h 127.0.0.1 -p $PGPORT -U postgres $DB"
      dotnet "$SQLSERVER" --script src/Database.sql "$PGCONN" ||
        { asPostgres "dropdb -h 127.0.0.1 -p $PGPORT -U postgres $DB"; echo "src/Database.sql failed"; exit 1; }; }
}

start_sqlserver() {
  pkill -f "SqlServer.dll $SQLPORT" 2>/dev/null || true
  for i in $(seq 50); do (echo >/dev/tcp/127.0.0.1/$SQLPORT) 2>/dev/null || break; sleep 0.2; done
  mkdir -p .run
  dotnet "$SQLSERVER" $SQLPORT "$PGCONN" >.run/sqlserver.log 2>&1 &
  for i in $(seq 50); do (echo >/dev/tcp/127.0.0.1/$SQLPORT) 2>/dev/null && return; sleep 0.2; done
  echo "the SQL Server stand-in did not start"; cat .run/sqlserver.log; exit 1
}

dotnet build stubs/SqlServer/SqlServer.vbproj -c Release -v q -nologo
SQLSERVER=$ROOT/stubs/SqlServer/bin/Release/net10.0/SqlServer.dll
start_pg
start_sqlserver
if [ "$mode" = test ]; then
  trap 'pkill -f "SqlServer.dll $SQLPORT" || true; asPostgres "pg_ctl -D \"$PGDATA\" -m fast stop >/dev/null" || true' EXIT
  dotnet build tests/TorvaRex.Tests.vbproj -v q -nologo
  xvfb-run -a -s "-screen 0 1600x1000x24" dotnet test tests/TorvaRex.Tests.vbproj --no-build -v q -- RunConfiguration.DisableParallelization=true
else
  dotnet build src/TorvaRex.vbproj -v q -nologo
  cd src/bin/Debug/net48 && mono TorvaRex.exe
fi
