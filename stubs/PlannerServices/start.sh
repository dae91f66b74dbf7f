#!/bin/sh
# Starts the planner services stand-in in the background on 127.0.0.1:<port> (default 8731) and waits until it answers.
# Usage: start.sh <datafile> [port]   (the data file is written back as the services change it)
dir=$(cd "$(dirname "$0")" && pwd)
port=${2:-8731}
exe="$dir/bin/Debug/net48/PlannerServices.exe"
[ -f "$exe" ] || dotnet build "$dir/PlannerServices.vbproj" >&2 || exit 1
mono "$exe" "$(realpath "$1")" "$port" >"/tmp/PlannerServices.$port.log" 2>&1 &
echo $! >"/tmp/PlannerServices.$port.pid"
for i in $(seq 1 100); do
  curl -s -o /dev/null "http://127.0.0.1:$port/" && exit 0
  kill -0 $! 2>/dev/null || break
  sleep 0.2
done
echo "planner services did not start, see /tmp/PlannerServices.$port.log" >&2
exit 1
