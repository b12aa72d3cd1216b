#!/usr/bin/env bash
# Builds, starts the stand-in server on 127.0.0.1, points the program's settings at it and starts the program.
set -e
cd "$(dirname "$0")/.."
port=${PORT:-8471}
dotnet build -v q stubs/Server
dotnet build -v q src
mono stubs/Server/bin/Debug/net48/Server.exe "$port" &
trap 'kill $!' EXIT
printf '<appSettings>\n  <add key="ServerAddress" value="http://127.0.0.1:%s" />\n  <add key="PingHost" value="127.0.0.1" />\n</appSettings>\n' "$port" > src/bin/Debug/net48/local.config
MONO_IOMAP=all mono src/bin/Debug/net48/GetKeyLock.exe
