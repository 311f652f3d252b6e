#!/usr/bin/env bash
# Starts a private MariaDB on 127.0.0.1:3307 (lower_case_table_names=1, the form spells ADUsers and adusers),
# creates the database aderp with the user aderp (password aderp) and loads src/schema.sql anew.
# "bash db.sh sample" loads src/sample.sql too.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
dir=/tmp/modadusermang-db
sock=$dir/mysqld.sock
root() { mariadb -S "$sock" -uroot "$@"; }
if ! root -e 'select 1' >/dev/null 2>&1; then
  rm -rf "$dir" && mkdir -p "$dir"
  mariadb-install-db --user=root --datadir="$dir/data" --lower-case-table-names=1 >"$dir/install.log" 2>&1
  mariadbd --user=root --datadir="$dir/data" --socket="$sock" --port=3307 --bind-address=127.0.0.1 \
    --lower-case-table-names=1 >"$dir/server.log" 2>&1 &
  for _ in $(seq 60); do root -e 'select 1' >/dev/null 2>&1 && break; sleep 1; done
fi
root <<'SQL'
drop database if exists aderp;
create database aderp;
create user if not exists 'aderp'@'127.0.0.1' identified by 'aderp';
grant all on aderp.* to 'aderp'@'127.0.0.1';
SQL
root aderp <"$here/src/schema.sql"
if [ "${1:-}" = sample ]; then root aderp <"$here/src/sample.sql"; fi
