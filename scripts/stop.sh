#!/usr/bin/env bash
# Stops the web host that scripts/start.sh started (PostgreSQL keeps running).
run=$(cd "$(dirname "$0")/.." && pwd)/.run
[ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null
[ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null
rm -f "$run/nginx.pid" "$run/fastcgi.pid"
