#!/usr/bin/env bash
# Runs the example after `dotnet build All.slnx`, from anywhere: creates the database sync_example
# (the library's Schema.sql plus example.sql), its user and a DSN in a temporary odbc.ini named by
# ODBCINI, applies a message (default Item_create.xml) and shows the rows.
# Usage: bash examples/SyncExample/run.sh [message.xml]
set -eu
here="$(cd "$(dirname "$0")" && pwd)"
message="$(realpath "${1:-$here/Item_create.xml}")"
mysqladmin ping >/dev/null 2>&1 || (service mariadb start || service mysql start) >/dev/null
mysql -u root -e "DROP DATABASE IF EXISTS sync_example; CREATE DATABASE sync_example;
  CREATE USER IF NOT EXISTS 'sync_example'@'localhost' IDENTIFIED BY 'Demo-pw1';
  GRANT ALL ON sync_example.* TO 'sync_example'@'localhost';"
cat "$here/../../024_SynchronizerDataCopyLN/src/Schema.sql" "$here/example.sql" | mysql -u root sync_example
export ODBCINI="${TMPDIR:-/tmp}/sync_example_odbc.ini"
printf '%s\n' '[sync_example]' 'Driver=MariaDB Unicode' 'Server=localhost' \
  'Database=sync_example' "InitStmt=SET sql_mode='ORACLE,NO_BACKSLASH_ESCAPES'" 'Option=67108864' > "$ODBCINI"
cd "$here/bin/Debug/net48"
status=0
MONO_IOMAP=all mono SyncExample.exe "$here/example.sss" "$message" || status=$?
mysql -u root sync_example -e "SELECT * FROM ITEMS; SELECT * FROM ITEMLINES; SELECT tablename, lutm FROM tstables"
exit $status
