#!/usr/bin/env bash
# Builds the program and the SQL Server replacement, starts the replacement, then the program.
# The databases live in ./data (SQLite files); the replacement is stopped when the program ends.
set -e
cd "$(dirname "$0")"
dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo >/dev/null
dotnet build src/App.vbproj -v q -nologo >/dev/null
mkdir -p data
mono stubs/SqlServer/bin/Debug/SqlServer.exe --data data &
server=$!
trap 'kill $server' EXIT
sleep 2
cd src/bin/Debug
if [ -n "$DISPLAY" ]; then MONO_IOMAP=all mono App.exe; else MONO_IOMAP=all xvfb-run -a mono App.exe; fi
