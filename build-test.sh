#!/usr/bin/env bash
# Restores and builds the solution, then runs the xunit tests under Mono and Xvfb.
# The tests start the SQL Server stand-in themselves on a free loopback port with fresh databases.
set -eu
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build JalbeRex.sln -nologo -v q
out=tests/JalbeRex.Tests/bin/Debug/net48
timeout 1800 xvfb-run -a -s "-screen 0 1600x1000x24" mono "$out/xunit.console.exe" "$out/JalbeRex.Tests.dll" -noappdomain -parallel none
