#!/bin/sh
# Called by the build: links the embedded Firebird client (libfbembed.so) and creates
# eigreja.fdb in the output folder ($1) from eigreja.sql when it is missing.
mkdir -p "$1" && out=$(cd "$1" && pwd)
lib=$(ls /usr/lib/*/libfbclient.so.2 2>/dev/null | head -n 1)
[ -n "$lib" ] && ln -sf "$lib" "$out/libfbembed.so"
# The backup copies "eIgreja.fdb": the same file on Windows, a link to it here.
ln -sf eigreja.fdb "$out/eIgreja.fdb"
[ -f "$out/eigreja.fdb" ] && exit 0
ano=$(date +%Y)
{ echo "SET SQL DIALECT 3; CREATE DATABASE '$out/eigreja.fdb' USER 'SYSDBA' PASSWORD 'masterkey';"
  sed "s/LASTYEAR/$((ano - 1))/g; s/YYYY/$ano/g" "$(dirname "$0")/eigreja.sql"; } | isql-fb -q -b
