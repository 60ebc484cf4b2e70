#!/usr/bin/env bash
# Starts the SQL Server stand-in (if it isn't running) on the port of the program's settings, creating the
# databases from src/Sql on first use, then the program under Mono.
set -eu
cd "$(dirname "$0")"
export MONO_IOMAP=all
bin=src/bin/Debug/net48
[ -f $bin/JalbeRex.exe ] || dotnet build JalbeRex.sln -nologo -v q
ayar() { grep -A1 "name=\"$1\"" $bin/JalbeRex.exe.config | sed -n 's:.*<value>\(.*\)</value>.*:\1:p'; }
port=$(ayar Baglanti | sed -n 's/.*127\.0\.0\.1,\([0-9]*\).*/\1/p')
if ! (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null; then
  mkdir -p data
  nohup mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe "$port" data \
    "$(ayar SirketName)=src/Sql/Sirket" "$(ayar MasterName)=src/Sql/Master" > data/SqlServer.log 2>&1 &
  for i in $(seq 1 100); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
fi
exec mono $bin/JalbeRex.exe
