#!/usr/bin/env bash
# Stand-in for SQL Server: prepares PostgreSQL and the database (prepare.sh), then starts the TDS
# listener on 127.0.0.1:PORT in the background unless one is listening there already.
# Usage: run.sh [--fresh] DATABASE PORT   (the stand-in must be built: dotnet build -c Release)
set -e
cd "$(dirname "$(readlink -f "$0")")"
FRESH=""; [ "$1" = "--fresh" ] && { FRESH=--fresh; shift; }
./prepare.sh $FRESH "$1"
PORT=$2
if ! (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null; then
  nohup dotnet bin/Release/net8.0/SqlServerStandIn.dll --port "$PORT" \
    --pg "Host=127.0.0.1;Port=5432;Username=jkmag;Password=jkmag;Pooling=false" > /tmp/sqlserver-standin-$PORT.log 2>&1 &
  for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && exit 0; sleep 0.2; done
  echo "the SQL Server stand-in did not start: /tmp/sqlserver-standin-$PORT.log" >&2; exit 1
fi
