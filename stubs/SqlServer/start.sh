#!/usr/bin/env bash
# Stand-in for SQL Server for this project's runs and tests: builds the stand-in, creates the database
# from 005_DramelioData/src/Database/Schema.sql when the database file is new, starts it in the
# background on a loopback port, waits until the port answers and prints the connection string.
# Usage: stubs/SqlServer/start.sh [database-file] [port]   (defaults: /tmp/pos-standin.db 14330)
# Stop it with: kill "$(cat <database-file>.pid)"
set -euo pipefail
here="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
root="$(cd "$here/../.." && pwd)"
db="${1:-/tmp/pos-standin.db}"
port="${2:-14330}"
out="$here/bin/standin"

if (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then
  echo "start.sh: port $port already answers; stop that server first" >&2; exit 1
fi
dotnet build "$here/SqlServerStandIn.csproj" -c Release -o "$out" -nologo -v q >&2
if [ ! -s "$db" ]; then
  rm -f "$db.new" "$db.new-wal" "$db.new-shm" "$db-wal" "$db-shm"
  dotnet "$out/SqlServerStandIn.dll" --db "$db.new" --init "$root/005_DramelioData/src/Database/Schema.sql" --exit >&2
  mv "$db.new" "$db"
fi
nohup dotnet "$out/SqlServerStandIn.dll" --db "$db" --port "$port" > "$db.log" 2>&1 &
pid=$!
echo "$pid" > "$db.pid"
for _ in $(seq 1 150); do
  if (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then
    echo "Data Source=127.0.0.1,$port;Initial Catalog=POS;User ID=pos;Password=pos"
    exit 0
  fi
  if ! kill -0 "$pid" 2>/dev/null; then cat "$db.log" >&2; exit 1; fi
  sleep 0.2
done
echo "start.sh: the stand-in did not answer on port $port" >&2; kill "$pid"; exit 1
