#!/usr/bin/env bash
# Starts the SQL Server stand-in on the port and login of src/Config.ini, with the schema, and then
# the program (in a virtual display when there is none). The database stays in ./data between runs;
# the printer stand-in writes printed pages into ./printed.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src
dotnet build stubs/SqlServer
setting() { sed -n "s/^$1=//p" src/Config.ini | tr -d '\r'; }
datasource=$(setting DATASOURCE)
mkdir -p data printed
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe --port "${datasource##*,}" --data data \
    --user "$(setting SQLUSER)" --password "$(setting SQLPASSWD)" \
    --database "$(setting DATABASE_FACTORY)" --script db/schema.sql > data/server.log 2>&1 &
server=$!
trap 'kill $server' EXIT
until grep -qs listening data/server.log; do sleep 0.2; done
export MONO_IOMAP=all CRYSTAL_PRINTER_DIR="$PWD/printed"
cd src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then mono BRIDEDOR.exe; else xvfb-run -a -s "-screen 0 1280x1024x24" mono BRIDEDOR.exe; fi
