#!/usr/bin/env bash
# Starts SisMgr: brings up its PostgreSQL 15 cluster if it is not up (127.0.0.1, port
# $SISMGR_PGPORT, default 55433, data kept in .run/db; db/schema.sql and db/seed.sql loaded when
# the cluster is made), builds the program when a source is newer than it, and runs SisMgr.exe
# with Mono (under xvfb-run where there is no display). The configuration (Mono's HKLM) is kept
# in $MONO_REGISTRY_PATH, default .run/registry. The cluster keeps running after the program ends.
set -u
cd "$(dirname "$0")"
port=${SISMGR_PGPORT:-55433} pg=/usr/lib/postgresql/15/bin run=$PWD/.run
export MONO_IOMAP=all LANG=pt_BR.UTF-8 MONO_REGISTRY_PATH=${MONO_REGISTRY_PATH:-$run/registry}
as_pg() { if [ "$(id -u)" = 0 ]; then su postgres -s /bin/sh -c "$1"; else sh -c "$1"; fi; }
mkdir -p "$run" "$MONO_REGISTRY_PATH" || exit 1
if [ ! -f "$run/db/PG_VERSION" ]; then
  rm -rf "$run/db" && mkdir "$run/db" && { [ "$(id -u)" != 0 ] || chown postgres "$run/db"; } || exit 1
  as_pg "test -w '$run/db'" || { echo "user postgres can't reach $run/db (a private parent folder?)" >&2; exit 1; }
  as_pg "$pg/initdb -D '$run/db' -A trust -U postgres -E UTF8 --no-locale >/dev/null" || { echo "initdb failed" >&2; exit 1; }
  novo=1
fi
if ! as_pg "$pg/pg_ctl -D '$run/db' status >/dev/null"; then
  as_pg "$pg/pg_ctl -D '$run/db' -l '$run/db/server.log' -w -o \"-c listen_addresses=127.0.0.1 -p $port -k /tmp\" start >/dev/null" ||
    { cat "$run/db/server.log" >&2; exit 1; }
fi
if [ -n "${novo:-}" ]; then
  psql() { "$pg/psql" -X -q -h 127.0.0.1 -p "$port" -U postgres -v ON_ERROR_STOP=1 "$@"; }
  psql -d postgres -c "CREATE DATABASE sismgr" && psql -d sismgr -f db/schema.sql && psql -d sismgr -f db/seed.sql ||
    { as_pg "$pg/pg_ctl -D '$run/db' -m fast stop >/dev/null"; rm -rf "$run/db"; echo "loading the database failed" >&2; exit 1; }
fi
exe=src/bin/Release/net48/SisMgr.exe
if [ ! -f "$exe" ] || [ -n "$(find src lib stubs -newer "$exe" -type f -not -path '*/bin/*' -not -path '*/obj/*' -print -quit)" ]; then
  dotnet build src/SisMgr.vbproj -c Release -nologo -v q -clp:ErrorsOnly || exit 1
fi
cd "$(dirname "$exe")"
if [ -n "${DISPLAY:-}" ]; then exec mono SisMgr.exe; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono SisMgr.exe; fi
