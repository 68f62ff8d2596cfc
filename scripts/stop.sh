#!/usr/bin/env bash
# Stops what scripts/start.sh started.
run=${EMR_RUN:-/tmp/emr-site}
[ -f "$run/nginx/nginx.pid" ] && kill "$(cat "$run/nginx/nginx.pid")" 2>/dev/null
for p in mono ftp; do [ -f "$run/$p.pid" ] && kill "$(cat "$run/$p.pid")" 2>/dev/null; done
[ -d "$run/pg" ] && su postgres -c "$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)/pg_ctl -D $run/pg -m fast stop" >/dev/null 2>&1
true
