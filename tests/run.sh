#!/usr/bin/env bash
# Builds everything, starts the SQL Server replacement on a fresh data folder and runs all tests.
set -e
cd "$(dirname "$0")/.."
dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo
rm -f tests/bin/Debug/Tests.dll.config
dotnet build tests/Tests.vbproj -v q -nologo
data=$(mktemp -d)
mono stubs/SqlServer/bin/Debug/SqlServer.exe --data "$data" &
server=$!
trap 'kill $server; rm -rf "$data"' EXIT
sleep 2
cd tests/bin/Debug
MONO_IOMAP=all timeout 1500 xvfb-run -a mono xunit.console.exe Tests.dll -noshadow
