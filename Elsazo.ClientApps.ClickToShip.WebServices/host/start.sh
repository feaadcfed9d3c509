#!/usr/bin/env bash
# Starts the ClickToShip web services on 127.0.0.1: the PackCentral back-office stand-in, the other
# back-office stand-ins (stubs/BackOffices), the SYSDATA database (MariaDB on port 3307, loaded anew
# from stubs/BackOffices/SysData on each start), the site (015's folder with Service_6_0.svc,
# Service_5_0.svc, web.config and bin/) in fastcgi-mono-server4, and nginx in front of it on port 80
# under /packcentral, where the desktop program looks (http://{WebServerName}/packcentral/Service_6_0.svc
# with WebServerName 127.0.0.1).
# Build first (dotnet build ClickToShip.sln); Debian's mariadb-server must be installed.
# Run state, logs, the stand-ins' stores and MariaDB's data go to host/run.
set -euo pipefail
HERE=$(cd "$(dirname "$0")" && pwd)
ROOT=$(cd "$HERE/../.." && pwd)
SITE="$ROOT/Elsazo.ClientApps.ClickToShip.WebServices/src"
RUN="$HERE/run"
CONFIGURATION=${CONFIGURATION:-Debug}
PACKCENTRAL="$ROOT/stubs/PackCentralService/bin/$CONFIGURATION/PackCentralService.exe"
BACKOFFICES="$ROOT/stubs/BackOffices/bin/$CONFIGURATION/BackOffices.exe"
SYSDATA="$ROOT/stubs/BackOffices/SysData"
FASTCGI_PORT=9015
MARIADB_PORT=3307

listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
wait_for() {
  for _ in $(seq 1 120); do listening "$1" && return 0; sleep 0.5; done
  echo "nothing answers on 127.0.0.1:$1 ($2)" >&2; exit 1
}

mkdir -p "$RUN"/packcentral "$RUN"/backoffices "$RUN"/nginx "$RUN"/mariadb
export MONO_IOMAP=all

# SYSDATA: a MariaDB of its own (data, and its socket, under run/mariadb), root without a password on
# 127.0.0.1 only; NO_NULL_COLLATION_IDS lets the EF6 provider's MySQL client read the server's collations.
if ! listening $MARIADB_PORT; then
  if [ ! -d "$RUN/mariadb/data/mysql" ]; then
    mariadb-install-db --no-defaults --user=root --datadir="$RUN/mariadb/data" --auth-root-authentication-method=normal \
      >"$RUN/mariadb-install.log" 2>&1
  fi
  setsid mariadbd --no-defaults --user=root --datadir="$RUN/mariadb/data" --socket=mariadb.sock \
    --pid-file="$RUN/mariadb/mariadbd.pid" --bind-address=127.0.0.1 --port=$MARIADB_PORT \
    --old-mode=UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS >"$RUN/mariadb.log" 2>&1 </dev/null &
  echo $! >"$RUN/mariadb.pid"
fi
wait_for $MARIADB_PORT "MariaDB, see $RUN/mariadb.log"
sql() { mariadb --no-defaults --protocol=tcp -h 127.0.0.1 -P $MARIADB_PORT -u root "$@"; }
for _ in $(seq 1 60); do sql -e "SELECT 1" >/dev/null 2>&1 && break; sleep 0.5; done
sql <<SQL
CREATE DATABASE IF NOT EXISTS sysdata CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'clicktoship'@'localhost' IDENTIFIED BY 'clicktoship';
CREATE USER IF NOT EXISTS 'clicktoship'@'%' IDENTIFIED BY 'clicktoship';
GRANT SELECT ON sysdata.* TO 'clicktoship'@'localhost';
GRANT SELECT ON sysdata.* TO 'clicktoship'@'%';
SQL
sql sysdata <"$SYSDATA/schema.sql"
sql sysdata <"$SYSDATA/seed.sql"

if ! listening 8812; then
  setsid mono "$BACKOFFICES" "$RUN/backoffices" >"$RUN/backoffices.log" 2>&1 </dev/null &
  echo $! >"$RUN/backoffices.pid"
fi
for port in 8812 8813 8814 8815 8816; do wait_for $port "back-office stand-ins, see $RUN/backoffices.log"; done

if ! listening 8811; then
  setsid mono "$PACKCENTRAL" "$RUN/packcentral" >"$RUN/packcentral.log" 2>&1 </dev/null &
  echo $! >"$RUN/packcentral.pid"
fi
wait_for 8811 "PackCentral stand-in, see $RUN/packcentral.log"

# The outbound e-mail stand-in (008's ISendEmailService): each message it is sent becomes a file in $RUN/mail.
OUTBOUNDEMAIL="$ROOT/stubs/OutboundEmailService/bin/$CONFIGURATION/OutboundEmailService.exe"
if ! listening 8818; then
  setsid mono "$OUTBOUNDEMAIL" "$RUN/mail" >"$RUN/outboundemail.log" 2>&1 </dev/null &
  echo $! >"$RUN/outboundemail.pid"
fi
wait_for 8818 "outbound e-mail stand-in, see $RUN/outboundemail.log"

# The account directory's REST search (web.config REACH_API) that SalesForceHelper posts to.
REACHAPI="$ROOT/stubs/ReachApi/bin/$CONFIGURATION/ReachApi.exe"
if ! listening 8817; then
  setsid mono "$REACHAPI" >"$RUN/reachapi.log" 2>&1 </dev/null &
  echo $! >"$RUN/reachapi.pid"
fi
wait_for 8817 "account search stand-in, see $RUN/reachapi.log"

# The short-code API that the desktop program's ShortCodeApiService calls (its ShortCodeApiUrl, GatewayApi_Endpoint).
SHORTCODEAPI="$ROOT/stubs/ShortCodeApi/bin/$CONFIGURATION/ShortCodeApi.exe"
if ! listening 8819; then
  setsid mono "$SHORTCODEAPI" >"$RUN/shortcodeapi.log" 2>&1 </dev/null &
  echo $! >"$RUN/shortcodeapi.pid"
fi
wait_for 8819 "short-code API stand-in, see $RUN/shortcodeapi.log"

# Mono reads <hostingEnvironment> only from the configuration above the site's: a copy of Mono's configuration
# whose root web.config keeps the site's assemblies in bin/ unshadowed, where Mono's CreateObject looks beside
# the calling assembly for the central COM components' stand-in (stubs/CentralComponents).
if ! listening $FASTCGI_PORT; then
  rm -rf "$RUN/mono-config" && mkdir -p "$RUN/mono-config" && cp -r /etc/mono "$RUN/mono-config/"
  sed -i 's|<system.web>|<system.web><hostingEnvironment shadowCopyBinAssemblies="false" />|' "$RUN/mono-config/mono/4.5/web.config"
  MONO_CFG_DIR="$RUN/mono-config" setsid fastcgi-mono-server4 /applications=/packcentral:"$SITE"/ /socket=tcp:127.0.0.1:$FASTCGI_PORT \
    >"$RUN/fastcgi.log" 2>&1 </dev/null &
  echo $! >"$RUN/fastcgi.pid"
fi
wait_for $FASTCGI_PORT "fastcgi-mono-server4, see $RUN/fastcgi.log"

if ! listening 80; then
  cat >"$RUN/nginx/nginx.conf" <<CONF
worker_processes 1;
pid $RUN/nginx/nginx.pid;
error_log $RUN/nginx/error.log;
events { worker_connections 64; }
http {
  access_log $RUN/nginx/access.log;
  client_max_body_size 100m;
  client_body_temp_path $RUN/nginx/body;
  fastcgi_temp_path $RUN/nginx/fastcgi;
  proxy_temp_path $RUN/nginx/proxy;
  uwsgi_temp_path $RUN/nginx/uwsgi;
  scgi_temp_path $RUN/nginx/scgi;
  fastcgi_read_timeout 600s;
  # Each answer closes its connection: Mono's web clients, reusing one that nginx had closed while idle, waited without end.
  keepalive_timeout 0;
  # The stand-ins listen 100 above the ports that the configs name, and nginx passes the calls on: Mono's HttpListener
  # also closes a connection idle for 15 s, and a Mono client reusing it just then was reset or waited 10 minutes.
  proxy_read_timeout 600s;
$(for port in 8711 8712 8713 8714 8715 8716 8717 8718 8719; do
  echo "  server { listen 127.0.0.1:$port; location / { proxy_pass http://127.0.0.1:$((port + 100)); } }"
done)
  server {
    listen 127.0.0.1:80;
    location /packcentral/ {
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME $SITE/\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
      fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
    }
  }
}
CONF
  nginx -c "$RUN/nginx/nginx.conf" -p "$RUN/nginx/"
fi
wait_for 80 "nginx, see $RUN/nginx/error.log"
echo "ClickToShip web services: http://127.0.0.1/packcentral/Service_6_0.svc (logs in $RUN)"
