#!/usr/bin/env bash
# Starts the program under Mono (Xvfb when there is no display) with the remote-service and SQL Server stand-ins from stubs/.
set -e
cd "$(dirname "$0")"
dotnet build RenteFen.slnx -nologo -v q
export MONO_IOMAP=all
mysql -u rentefen -prentefen railway < 004_RenteFen/db/railway-mysql.sql || echo "railway website tables not loaded (MariaDB, see .ci/run)"
if [ -z "$DISPLAY" ]; then Xvfb :99 >/dev/null 2>&1 & export DISPLAY=:99; sleep 1; fi
mono stubs/RemoteService/bin/Debug/net48/RemoteService.exe 8085 /tmp/RemoteService.db >/tmp/RemoteService.log 2>&1 &
SVC=$!
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 1433 /tmp/SqlServer.db >/tmp/SqlServer.log 2>&1 &
trap "kill $SVC $! 2>/dev/null" EXIT
sleep 2
cd 004_RenteFen/src/bin/Debug/net48
mono RenteFen.exe
