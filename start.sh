#!/usr/bin/env bash
# Starts the program under Mono (Xvfb when there is no display) with the remote-service and SQL Server stand-ins from stubs/.
set -e
cd "$(dirname "$0")"
dotnet build RenteFen.slnx -nologo -v q
export MONO_IOMAP=all
mysql -u rentefen -prentefen railway < RenteFen/db/railway-mysql.sql || echo "railway website tables not loaded (MariaDB, see .ci/run)"
if [ -z "$DISPLAY" ]; then Xvfb :99 >/dev/null 2>&1 & export DISPLAY=:99; sleep 1; fi
# one process, one database: the SQL Server stand-in serves the remote-service stand-in too (port 8085)
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 1433 /tmp/RemoteService.db 8085 >/tmp/RemoteService.log 2>&1 &
trap "kill $! 2>/dev/null" EXIT
sleep 2
cd RenteFen/src/bin/Debug/net48
mono RenteFen.exe
