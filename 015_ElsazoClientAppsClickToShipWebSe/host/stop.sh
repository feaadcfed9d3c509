#!/usr/bin/env bash
# Stops what host/start.sh started: nginx, fastcgi-mono-server4, the stand-ins and MariaDB.
HERE=$(cd "$(dirname "$0")" && pwd)
RUN="$HERE/run"
[ -f "$RUN/nginx/nginx.pid" ] && nginx -c "$RUN/nginx/nginx.conf" -p "$RUN/nginx/" -s quit 2>/dev/null
for name in fastcgi packcentral backoffices mariadb outboundemail reachapi shortcodeapi; do
  if [ -f "$RUN/$name.pid" ]; then
    kill -- -"$(cat "$RUN/$name.pid")" 2>/dev/null || kill "$(cat "$RUN/$name.pid")" 2>/dev/null
    rm -f "$RUN/$name.pid"
  fi
done
exit 0
