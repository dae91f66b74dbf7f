#!/bin/sh
# Stops the planner services stand-in that start.sh started on <port> (default 8731).
port=${1:-8731}
kill "$(cat "/tmp/PlannerServices.$port.pid")" && rm -f "/tmp/PlannerServices.$port.pid"
