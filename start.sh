#!/usr/bin/env bash
# Builds the solution, starts the SQL Server stand-in (127.0.0.1:1433, databases in ./data) and the i-Center
# stand-in (http://127.0.0.1:8000/bin, user ADMIN, database ICENTER), then runs the program under Mono on the
# display in DISPLAY. The stand-ins stop when the program ends.
set -u
cd "$(dirname "$0")"
dotnet build SmartIMSSQLClientSocket.sln -nologo -v q -clp:ErrorsOnly || exit 1
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 1433 "$PWD/data" &
sql=$!
mono stubs/ICenter/bin/Debug/net48/ICenter.exe 8000 127.0.0.1,1433 ADMIN ICENTER &
icenter=$!
trap 'kill $sql $icenter 2>/dev/null' EXIT
sleep 2
mono --debug src/bin/Debug/net48/SmartIMSSQLClientSocket.exe
