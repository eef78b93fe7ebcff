#!/usr/bin/env bash
# Starts the stand-in finance server, then Yahoomberg under Mono on the current display with
# http_proxy pointed at the server; stops the server when the program ends.
# Build first: dotnet build Yahoomberg.slnx
set -u
cd "$(dirname "$0")"
port=${PORT:-$(python3 -c 'import socket; s=socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')}
python3 stubs/finance-server/server.py "$port" &
server=$!
trap 'kill $server 2>/dev/null' EXIT
sleep 1
http_proxy=http://127.0.0.1:$port mono src/Yahoomberg/bin/Debug/net48/Yahoomberg.exe
