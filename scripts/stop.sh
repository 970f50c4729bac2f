#!/usr/bin/env bash
# Stops the web host that scripts/start.sh started (PostgreSQL keeps running).
run=$(cd "$(dirname "$0")/.." && pwd)/.run
for name in nginx fastcgi; do
    if [ -f "$run/$name.pid" ]; then
        pid=$(cat "$run/$name.pid")
        kill "$pid" 2>/dev/null
        for _ in $(seq 50); do kill -0 "$pid" 2>/dev/null || break; sleep 0.1; done
        rm -f "$run/$name.pid"
    fi
done
