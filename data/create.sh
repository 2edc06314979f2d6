#!/bin/sh
# Creates the three databases (MOGOWIN.MDB, APPOINT.MDB, CCSetup.mdb) in FOLDER as SQLite files
# for the Jet/OleDb stand-in (stubs/OleDb). Existing files there are replaced.
# Usage: data/create.sh FOLDER
set -e
[ $# -eq 1 ] || { echo "usage: $0 FOLDER" >&2; exit 2; }
here=$(dirname "$0")
mkdir -p "$1"
for pair in MOGOWIN.MDB:mogowin.sql APPOINT.MDB:appoint.sql CCSetup.mdb:ccsetup.sql; do
  db="$1/${pair%%:*}"
  rm -f "$db" "$db-wal" "$db-shm"
  # WAL lets a reader and a writer work at once, as Jet's record locking does.
  { echo "PRAGMA journal_mode=WAL;"; cat "$here/${pair#*:}"; } | sqlite3 "$db" >/dev/null
done
