#!/usr/bin/env bash
# Starts the site on this machine: MariaDB (database loaded from Database/), then
# fastcgi-mono-server4 and nginx on 127.0.0.1. The site answers at http://127.0.0.1:$PORT/CallCenter/
# Usage: build/site.sh start|web|stop   (web: restart the web server only; PORT defaults to 8080)
set -euo pipefail
here=$(cd "$(dirname "$0")/.." && pwd)
PORT=${PORT:-8080}
WEB=${WEB:-$here/Web}
RUN=${RUN:-/tmp/callcenter-run}
mkdir -p "$RUN"

start_db() {
  if ! mariadb -uroot -e 'select 1' >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld 2>/dev/null || true
    (mysqld_safe --bind-address=127.0.0.1 >"$RUN/mariadb.log" 2>&1 &)
    for i in $(seq 60); do mariadb -uroot -e 'select 1' >/dev/null 2>&1 && break; sleep 1; done
  fi
  mariadb -uroot -e 'SET GLOBAL max_connections = 1000'
  bash "$here/Database/load.sh"
}

start_web() {
  cat >"$RUN/nginx.conf" <<CONF
worker_processes 1;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events { worker_connections 64; }
http {
  include /etc/nginx/mime.types;
  access_log $RUN/nginx-access.log;
  client_body_temp_path $RUN/body;
  fastcgi_temp_path $RUN/fastcgi;
  proxy_temp_path $RUN/proxy;
  uwsgi_temp_path $RUN/uwsgi;
  scgi_temp_path $RUN/scgi;
  client_max_body_size 20m;
  server {
    listen 127.0.0.1:$PORT;
    root $RUN/root;
    location /CallCenter/ {
      fastcgi_pass 127.0.0.1:$((PORT + 1));
      fastcgi_index Default.aspx;
      charset utf-8;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME $WEB\$fastcgi_script_name;
    }
  }
}
CONF
  mkdir -p "$RUN/root" "$WEB/Upload/Temp" "$WEB/Upload/Doc"
  MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/CallCenter:"$WEB" \
    /socket=tcp:127.0.0.1:$((PORT + 1)) /printlog=true /loglevels=Standard >"$RUN/mono.log" 2>&1 &
  echo $! >"$RUN/mono.pid"
  nginx -c "$RUN/nginx.conf"
  for i in $(seq 120); do
    code=$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$PORT/CallCenter/Modules/Users/WebUI/Login.aspx" || true)
    [ "$code" = 200 ] && { echo "site up: http://127.0.0.1:$PORT/CallCenter/"; return 0; }
    sleep 1
  done
  echo "site did not answer; see $RUN/mono.log" >&2; return 1
}

stop_web() {
  [ -f "$RUN/nginx.pid" ] && kill "$(cat "$RUN/nginx.pid")" 2>/dev/null || true
  if [ -f "$RUN/mono.pid" ]; then
    pid=$(cat "$RUN/mono.pid")
    kill "$pid" 2>/dev/null || true
    for i in $(seq 30); do kill -0 "$pid" 2>/dev/null || break; sleep 1; done
  fi
  rm -f "$RUN/nginx.pid" "$RUN/mono.pid"
}

case "${1:-start}" in
  start) start_db; stop_web; start_web ;;
  web) stop_web; start_web ;;
  stop) stop_web ;;
esac
