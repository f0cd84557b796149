#!/usr/bin/env bash
# Starts WMS RF3 as a user does: the SQL Server stand-in on 127.0.0.1:14333 with its seed data, then the
# program under Mono, on $DISPLAY when there is one, else under xvfb-run.
set -e
cd "$(dirname "$0")"
dotnet build src/WMSRF3.vbproj -nologo -v q
dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v q
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe --port 14333 --seed stubs/SqlServer/seed.sql &
SERVER=$!
trap 'kill $SERVER 2>/dev/null' EXIT
sleep 2
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then mono src/bin/Debug/net48/WMSRF3.exe; else xvfb-run -a mono src/bin/Debug/net48/WMSRF3.exe; fi
