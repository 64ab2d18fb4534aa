#!/bin/bash
# Starts the FG320 generator's stand-in (stubs/FG320) in the background: builds it and the
# ptyserial.so shim BraroNia needs on a pseudo-terminal, then prints the port, log, pid and LD_PRELOAD.
# Usage: stubs/fg320.sh [app port, default /tmp/ttyFG320] [log file, default /tmp/fg320.log]
set -e
cd "$(dirname "$0")/FG320"
PORT=${1:-/tmp/ttyFG320}
LOG=${2:-/tmp/fg320.log}
command -v socat >/dev/null || { apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q socat; }
dotnet build -nologo -v q FG320.vbproj >/dev/null   # also builds bin/ptyserial.so
rm -f "$PORT"
SIZE=$(stat -c %s "$LOG" 2>/dev/null || echo 0)
nohup mono bin/Debug/net48/FG320.exe "$PORT" "$LOG" >/dev/null 2>&1 &
PID=$!
# ready once it logs that it listens (port link made, device side open, port registered)
for i in $(seq 100); do tail -c +$((SIZE + 1)) "$LOG" 2>/dev/null | grep -q "stand-in on" && break; kill -0 $PID 2>/dev/null || break; sleep 0.1; done
tail -c +$((SIZE + 1)) "$LOG" 2>/dev/null | grep -q "stand-in on" || { echo "FG320 stand-in failed to start (see $LOG)"; exit 1; }
echo "port:       $PORT"
echo "log:        $LOG"
echo "pid:        $PID   (stop it with: kill $PID)"
echo "LD_PRELOAD=$PWD/bin/ptyserial.so"
