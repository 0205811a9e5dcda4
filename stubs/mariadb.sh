#!/bin/bash
# Starts MariaDB for the stand-ins on 127.0.0.1:3307, its data in .mariadb/ (ignored by git), unless it
# already runs; creates database dbo and its user intradoc, then loads the library's SQL, the
# stand-ins' SQL and any SQL file given as an argument.
set -e
cd "$(dirname "$0")/.."
data="$PWD/.mariadb"
sql() { mariadb --socket="$data/mysqld.sock" "$@"; }
if ! mariadb-admin --socket="$data/mysqld.sock" ping >/dev/null 2>&1; then
    [ -d "$data/mysql" ] || { mkdir -p "$data"; mariadb-install-db --user=root --datadir="$data" >"$data/install.log" 2>&1; }
    setsid mariadbd --user=root --datadir="$data" --socket="$data/mysqld.sock" --pid-file="$data/mysqld.pid" \
        --port=3307 --bind-address=127.0.0.1 --skip-name-resolve --log-error="$data/error.log" </dev/null >/dev/null 2>&1 &
    for _ in $(seq 60); do mariadb-admin --socket="$data/mysqld.sock" ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
sql -e "CREATE DATABASE IF NOT EXISTS dbo; CREATE USER IF NOT EXISTS 'intradoc'@'127.0.0.1' IDENTIFIED BY 'intradoc';
GRANT ALL ON dbo.* TO 'intradoc'@'127.0.0.1';"
for file in src/intradoc.sql stubs/stubs.sql "$@"; do sql dbo <"$file"; done
