#!/usr/bin/env bash
# Builds the program and the SQL Server replacement, starts the replacement unless it is already
# running (databases in ./data, SQLite files), then the program. The replacement keeps running after
# the program ends, since the program restarts itself after a first-run setup; stop it with
# kill $(cat data/server.pid).
set -e
cd "$(dirname "$0")"
dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo >/dev/null
dotnet build src/App.vbproj -v q -nologo >/dev/null
mkdir -p data
if ! (echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null; then
  nohup mono stubs/SqlServer/bin/Debug/SqlServer.exe --data data > data/server.log 2>&1 &
  echo $! > data/server.pid
  sleep 2
fi
cd src/bin/Debug
if [ -n "$DISPLAY" ]; then MONO_IOMAP=all mono App.exe; else MONO_IOMAP=all xvfb-run -a mono App.exe; fi
