#!/usr/bin/env bash
# Builds and starts the stand-in servers on 127.0.0.1: ORCA's database (PostgreSQL, port 55432),
# WebStub (master download site and postal-code service, port 18081), TdsServer (SQL Server,
# port 14330, databases in /tmp/tdsdb).
set -e
here=$(cd "$(dirname "$0")" && pwd)
up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
bash "$here/orca/start.sh" 55432
dotnet build "$here/WebStub/WebStub.vbproj" -v q -nologo >/dev/null
dotnet build "$here/TdsServer/TdsServer.vbproj" -v q -nologo >/dev/null
up 18081 || (LANG=ja_JP.UTF-8 nohup mono "$here/WebStub/bin/Debug/WebStub.exe" 18081 >/tmp/webstub.log 2>&1 &)
up 14330 || (LANG=ja_JP.UTF-8 nohup mono "$here/TdsServer/bin/Debug/TdsServer.exe" 14330 /tmp/tdsdb >/tmp/tdsserver.log 2>&1 &)
for i in $(seq 50); do up 18081 && up 14330 && break; sleep 0.2; done
echo "WebStub: 127.0.0.1 port 18081 (http_proxy=http://127.0.0.1:18081, postal codes http://127.0.0.1:18081/zip)"
echo "TdsServer: SQL Server at 127.0.0.1,14330 (any user and password)"
