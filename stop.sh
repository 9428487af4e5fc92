#!/usr/bin/env bash
# Stops what start.sh started.
root=$(cd "$(dirname "$0")" && pwd)
run="$root/.run"
[ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null
[ -f "$run/fastcgi.pid" ] && kill -- -"$(cat "$run/fastcgi.pid")" 2>/dev/null
[ -f "$run/ftp.pid" ] && kill "$(cat "$run/ftp.pid")" 2>/dev/null
[ -d "$run/pgdata" ] && runuser -u postgres -- /usr/lib/postgresql/15/bin/pg_ctl -D "$run/pgdata" -m fast stop >/dev/null 2>&1
rm -f "$run/nginx.pid" "$run/fastcgi.pid" "$run/ftp.pid"
exit 0
