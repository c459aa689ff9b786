#!/usr/bin/env bash
# Installs what is missing, builds the solution, starts a PostgreSQL server of its own and the
# SQL Server stand-in (stubs/SqlServer) on 127.0.0.1:1433, then runs the tests or a program, and
# stops what it started when it ends.
#   ./run.sh test          the tests, on a fresh accountingdb
#   ./run.sh gui           the main window (on the DISPLAY it is given)
#   ./run.sh testproject   the TestProject window (on the DISPLAY it is given)
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
STATE=$ROOT/.state
PGPORT=54329
MODE=${1:-test}
case "$MODE" in
  test) ;;
  gui) EXE=001_AccLibGUI/src/bin/Debug/net48/AccLibGUI.exe ;;
  testproject) EXE=004_TestProject/src/bin/Debug/net48/TestProject.exe ;;
  *) echo "usage: $0 test|gui|testproject" >&2; exit 2 ;;
esac
AS_ROOT=false; [ "$(id -u)" -eq 0 ] && AS_ROOT=true

missing=()
for package in mono-complete libgdiplus xvfb xauth postgresql; do
  dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
  SUDO=; $AS_ROOT || SUDO=sudo
  $SUDO apt-get update -qq
  DEBIAN_FRONTEND=noninteractive $SUDO apt-get install -y -qq "${missing[@]}" >/dev/null
fi

dotnet build AccLib.slnx -nologo -v q

# PostgreSQL refuses to run as root: as root it runs as the postgres user, with its data, socket
# and log in a folder of this checkout under /var/tmp, which that user can reach from any checkout.
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
as_postgres() { if $AS_ROOT; then (cd "$PGSTATE" && runuser -u postgres -- "$@"); else "$@"; fi; }
PGSTATE=$STATE
if $AS_ROOT; then PGSTATE=/var/tmp/accountingdb-$(printf %s "$ROOT" | md5sum | cut -c1-12); fi
mkdir -p "$STATE" "$PGSTATE/sock"
if $AS_ROOT; then chown postgres "$PGSTATE" "$PGSTATE/sock"; fi
if [ ! -s "$PGSTATE/pgdata/PG_VERSION" ]; then
  as_postgres "$PGBIN/initdb" -D "$PGSTATE/pgdata" -U postgres --auth=trust -E UTF8 --locale=C.UTF-8 >/dev/null
fi
as_postgres "$PGBIN/pg_ctl" -D "$PGSTATE/pgdata" -l "$PGSTATE/postgres.log" -w \
  -o "-p $PGPORT -k $PGSTATE/sock -c listen_addresses=''" start >/dev/null
STANDIN=
cleanup() {
  if [ -n "$STANDIN" ]; then kill "$STANDIN" 2>/dev/null || true; fi
  as_postgres "$PGBIN/pg_ctl" -D "$PGSTATE/pgdata" -m fast -w stop >/dev/null || true
}
trap cleanup EXIT

pg() { PGOPTIONS="-c client_min_messages=warning" "$PGBIN/psql" -h "$PGSTATE/sock" -p $PGPORT -U postgres -v ON_ERROR_STOP=1 -q "$@"; }
if [ "$MODE" = test ]; then pg -c "drop database if exists accountingdb"; fi
if [ -z "$(pg -tAc "select 1 from pg_database where datname = 'accountingdb'")" ]; then
  pg -c "create database accountingdb"
  pg -d accountingdb -f 003_AccLibDB/src/accountingdb.sql
fi

dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServerStandIn.dll 1433 \
  "Host=$PGSTATE/sock;Port=$PGPORT;Username=postgres" >"$STATE/standin.log" 2>&1 &
STANDIN=$!
until (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; do
  kill -0 "$STANDIN" 2>/dev/null || { cat "$STATE/standin.log" >&2; exit 1; }
  sleep 0.2
done

if [ "$MODE" = test ]; then
  XVFB=; [ -n "${DISPLAY:-}" ] || XVFB="xvfb-run -a"
  $XVFB dotnet test tests/AccLib.Tests.vbproj --no-build -nologo "${@:2}"
else
  if [ -z "${DISPLAY:-}" ]; then
    echo "DISPLAY is not set: run it on a display (or hidden: xvfb-run -a ./run.sh $MODE)" >&2
    exit 1
  fi
  # the programs' error log, c:\log\log.txt, is a file of that name in this working folder
  cd "$STATE" && mono "$ROOT/$EXE"
fi
