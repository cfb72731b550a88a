#!/usr/bin/env bash
# MT2622 の起動：PostgreSQL（127.0.0.1:5432）を起動・スキーマ読込（未実施のときだけ）、ビルドして実行する。
# 引数（任意）1～6 は期間の初期選択。
set -euo pipefail
cd "$(dirname "$0")"
PGBIN=/usr/lib/postgresql/15/bin
PGDATA=/var/tmp/mt2622-pg
if ! psql -h 127.0.0.1 -U postgres -c "SELECT 1" >/dev/null 2>&1; then
  if [ ! -d "$PGDATA" ]; then
    mkdir -p "$PGDATA" && chown postgres "$PGDATA"
    su postgres -c "$PGBIN/initdb -D $PGDATA -A trust -E UTF8 --locale=C.UTF-8" >/dev/null
  fi
  su postgres -c "$PGBIN/pg_ctl -D $PGDATA -o '-c listen_addresses=127.0.0.1 -p 5432 -k $PGDATA' -w -l $PGDATA/log start" >/dev/null
fi
if ! psql -h 127.0.0.1 -U postgres -d mt2622 -c "SELECT 1 FROM MSG LIMIT 1" >/dev/null 2>&1; then
  psql -h 127.0.0.1 -U postgres -c "CREATE DATABASE mt2622" >/dev/null 2>&1 || true
  psql -h 127.0.0.1 -U postgres -d mt2622 -v ON_ERROR_STOP=1 -q -f src/sql/MT2622.sql >/dev/null
fi
dotnet build src/MT2622.vbproj -v q -nologo >/dev/null
cd src/bin/Debug/net48
MONO_IOMAP=all MONO_WINFORMS_XIM_STYLE=disabled exec mono MT2622.exe "$@"
