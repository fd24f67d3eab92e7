#!/usr/bin/env bash
# Starts the mail host stand-in (smtp.py) in the background on 127.0.0.1:PORT (first argument, default
# 2525, the port the program's config names) and waits until it answers; each message it receives is
# written to a file in FOLDER (second argument, default /tmp/pos-mail). Point the program's mail host
# setting (QuickBooks settings page) at 127.0.0.1. Stop: kill "$(cat /tmp/smtp-standin-PORT.pid)".
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${1:-2525}"; folder="${2:-/tmp/pos-mail}"
nohup python3 "$here/smtp.py" "$port" "$folder" >"/tmp/smtp-standin-$port.log" 2>&1 &
echo $! >"/tmp/smtp-standin-$port.pid"
for _ in $(seq 50); do
  if python3 -c "import socket,sys; socket.create_connection(('127.0.0.1', int(sys.argv[1])), 0.2)" "$port" 2>/dev/null; then
    echo "mail host stand-in on 127.0.0.1:$port, messages in $folder"; exit 0
  fi
  sleep 0.1
done
echo "mail host stand-in did not start; see /tmp/smtp-standin-$port.log" >&2; exit 1
