#!/bin/bash
# Builds every part and runs all tests. The tests of the database jobs need the SQL Server
# stand-in (stubs/SqlServerStub) on 127.0.0.1,14330: it is started here unless one already listens.
set -e
cd "$(dirname "$0")"
dotnet build Enterprise.sln
STUB=stubs/SqlServerStub/bin/Debug/net10.0/SqlServerStub.dll
if [ -f "$STUB" ] && ! (exec 3<>/dev/tcp/127.0.0.1/14330) 2>/dev/null; then
  mkdir -p /tmp/sqlstub-data
  dotnet "$STUB" 14330 /tmp/sqlstub-data sa=x > /tmp/sqlstub.log 2>&1 &
  STUB_PID=$!
  trap 'kill $STUB_PID 2>/dev/null' EXIT
  for i in $(seq 1 50); do (exec 3<>/dev/tcp/127.0.0.1/14330) 2>/dev/null && break; sleep 0.2; done
fi
# -noreset: Xvfb otherwise resets when its last client leaves and refuses the next program that starts then.
MONO_IOMAP=all xvfb-run -a -s "-noreset" dotnet test Enterprise.sln --no-build
