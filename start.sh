#!/usr/bin/env bash
# Starts the SQL Server stand-in on Database/MimeRia.db (created from Database/ when missing), then
# the program under Mono; the stand-in stops when the program ends.
set -eu
top=$(cd "$(dirname "$0")" && pwd)
dotnet "$top/stubs/SqlServer/bin/SqlServerStandIn.dll" --port 1433 --db "$top/Database/MimeRia.db" --schema "$top/Database" &
server=$!
trap 'kill $server' EXIT
sleep 2
cd "$top/bin"
export MONO_IOMAP=all
mono MimeRia.Infrastructure.Shell.exe "$@"
