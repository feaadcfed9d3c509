#!/usr/bin/env bash
# Stops what host/start.sh started: nginx, fastcgi-mono-server4, the stand-ins and MariaDB.
HERE=$(cd "$(dirname "$0")" && pwd)
RUN="$HERE/run"
[ -f "$RUN/nginx/nginx.pid" ] && nginx -c "$RUN/nginx/nginx.conf" -p "$RUN/nginx/" -s quit 2>/dev/null
for name in fastcgi packcentral backoffices mariadb outboundemail reachapi shortcodeapi; do
  if [ -f "$RUN/$name.pid" ]; then
    pid=$(cat "$RUN/$name.pid")
    kill -- -"$pid" 2>/dev/null || kill "$pid" 2>/dev/null
    pids="$pids $pid"
    rm -f "$RUN/$name.pid"
  fi
done
# A start right after this must not meet an old process still holding its files and ports.
for pid in $pids; do
  for _ in $(seq 1 100); do kill -0 "$pid" 2>/dev/null || break; sleep 0.2; done
done
exit 0
