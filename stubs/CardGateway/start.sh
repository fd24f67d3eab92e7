#!/usr/bin/env bash
# Starts the card gateway stand-in (gateway.py) in the background on 127.0.0.1:PORT
# (first argument, else $CARD_GATEWAY_PORT, else 8765) and waits until it answers.
# Point the program's gateway address setting at http://127.0.0.1:PORT/ . Stop: kill "$(cat <pidfile>)".
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${1:-${CARD_GATEWAY_PORT:-8765}}"
pidfile="${CARD_GATEWAY_PIDFILE:-/tmp/card-gateway-$port.pid}"
nohup python3 "$here/gateway.py" "$port" >"/tmp/card-gateway-$port.log" 2>&1 &
echo $! >"$pidfile"
for _ in $(seq 50); do
  if python3 -c "import socket,sys; socket.create_connection(('127.0.0.1', int(sys.argv[1])), 0.2)" "$port" 2>/dev/null; then
    echo "card gateway stand-in on 127.0.0.1:$port (pid $(cat "$pidfile"))"; exit 0
  fi
  sleep 0.1
done
echo "card gateway stand-in did not start; see /tmp/card-gateway-$port.log" >&2; exit 1
