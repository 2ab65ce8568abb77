#!/usr/bin/env bash
# Stops the web server that scripts/start.sh started (PostgreSQL keeps running).
[ -f /tmp/dtnote/nginx.pid ] && kill "$(cat /tmp/dtnote/nginx.pid)" 2>/dev/null
[ -f /tmp/dtnote/mono.pid ] && kill "$(cat /tmp/dtnote/mono.pid)" 2>/dev/null
rm -f /tmp/dtnote/nginx.pid /tmp/dtnote/mono.pid
sleep 1
