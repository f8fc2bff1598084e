#!/usr/bin/env bash
# Starts the program with all it needs: MariaDB and the SQL Server stand-in, then NORVEDEX under Mono.
set -e
cd "$(dirname "$0")"
bash stubs/services.sh start
dotnet build src -v q -nologo
cd src/bin/Debug/net48
MONO_IOMAP=all mono NORVEDEX.exe
