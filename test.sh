#!/usr/bin/env bash
# Starts a throwaway PostgreSQL 15 cluster (127.0.0.1, port $SISMGR_PGPORT, default 55432, data in
# .pgdata/) with db/schema.sql and db/seed.sql loaded, builds the solution and runs
# tests/SisMgr.Tests with xunit's console runner under Mono and Xvfb (Portuguese culture, Mono's
# HKLM in a throwaway folder); the cluster is stopped at the end. The last line is
# "N passed, N failed".
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=pt_BR.UTF-8 MONO_REGISTRY_PATH=$(mktemp -d)
export SISMGR_PGHOST=127.0.0.1 SISMGR_PGPORT=${SISMGR_PGPORT:-55432} SISMGR_PGDATABASE=sismgr SISMGR_PGUSER=postgres
pg=/usr/lib/postgresql/15/bin data=$PWD/.pgdata pid="" log=""
fail() { echo "$1" >&2; echo "0 passed, 1 failed"; exit 1; }
as_pg() { if [ "$(id -u)" = 0 ]; then su postgres -s /bin/sh -c "$1"; else sh -c "$1"; fi; }
own() { [ "$(id -u)" != 0 ] || chown postgres "$1"; }
stop() {
  [ -n "$pid" ] && kill -INT "$pid" 2>/dev/null && while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
  [ "$data" = "$PWD/.pgdata" ] || rm -rf "$data"
  rm -f "$log"; rm -rf "$MONO_REGISTRY_PATH"
}
trap stop EXIT
rm -rf "$data" && mkdir -p "$data" && own "$data" || fail "cannot create $data"
# user postgres can't reach .pgdata when a parent folder is private: the cluster goes to /tmp then
as_pg "test -w '$data'" || { data=$(mktemp -d) && own "$data"; } || fail "no folder for the cluster"
as_pg "$pg/initdb -D '$data/db' -A trust -U postgres -E UTF8 --no-locale >'$data/initdb.log' 2>&1" || { cat "$data/initdb.log"; fail "initdb failed"; }
as_pg "$pg/pg_ctl -D '$data/db' -l '$data/server.log' -w -o \"-c listen_addresses=127.0.0.1 -p $SISMGR_PGPORT -k /tmp\" start >/dev/null" || { cat "$data/server.log"; fail "PostgreSQL did not start"; }
pid=$(head -1 "$data/db/postmaster.pid")
psql() { "$pg/psql" -X -q -h "$SISMGR_PGHOST" -p "$SISMGR_PGPORT" -U postgres -v ON_ERROR_STOP=1 "$@"; }
psql -d postgres -c "CREATE DATABASE $SISMGR_PGDATABASE" || fail "cannot create the database"
for f in db/schema.sql db/seed.sql; do psql -d "$SISMGR_PGDATABASE" -f "$f" || fail "$f failed to load"; done
dotnet build SisMgr.sln -c Release -nologo -v q || fail "build failed"
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
log=$(mktemp)
xvfb-run -a -n $((100 + $$ % 800)) mono "$runner" tests/SisMgr.Tests/bin/Release/net48/SisMgr.Tests.dll -noshadow 2>&1 | tee "$log"
rc=${PIPESTATUS[0]}
total=$(grep -oP 'Total: \K[0-9]+' "$log" | tail -1); failed=$(grep -oP 'Failed: \K[0-9]+' "$log" | tail -1); errors=$(grep -oP 'Errors: \K[0-9]+' "$log" | tail -1)
total=${total:-0}; failed=$((${failed:-0} + ${errors:-0})); [ "$rc" -ne 0 ] && [ "$failed" -eq 0 ] && failed=1
passed=$((total - failed)); [ "$passed" -lt 0 ] && passed=0
echo "$passed passed, $failed failed"
[ "$rc" -eq 0 ]
