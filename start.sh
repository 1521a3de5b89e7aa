#!/usr/bin/env bash
# Starts the site on 127.0.0.1:${PORT:-8080}: fastcgi-mono-server4 on 127.0.0.1:${FASTCGI_PORT:-9000}
# behind nginx. The site root is src/ (web.config, bin/App.dll); build it first (see README).
# Copies jQuery from node_modules (npm ci) into src/Scripts. Creates src/App_Data/store.db from the shipped SQL when it is absent. "./start.sh stop" stops both.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
site=$root/src
run=$root/.run
port=${PORT:-8080}
fastcgi=${FASTCGI_PORT:-9000}
mkdir -p "$run"

stop() {
  for name in nginx fastcgi; do
    if [ -f "$run/$name.pid" ]; then kill "$(cat "$run/$name.pid")" 2>/dev/null || true; rm -f "$run/$name.pid"; fi
  done
}
if [ "${1:-}" = stop ]; then stop; exit 0; fi
stop

mkdir -p "$site/Scripts"
cp node_modules/jquery/dist/jquery.min.js "$site/Scripts/jquery.min.js"

if [ ! -f "$site/App_Data/store.db" ]; then
  cat "$site/App_Data/schema.sql" "$site/App_Data/seed.sql" | sqlite3 "$site/App_Data/store.db"
fi

cat > "$run/nginx.conf" <<CONF
daemon off;
user $(id -un);
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 64; }
http {
  access_log off;
  client_body_temp_path $run/body;
  fastcgi_temp_path $run/fastcgi;
  proxy_temp_path $run/proxy;
  uwsgi_temp_path $run/uwsgi;
  scgi_temp_path $run/scgi;
  server {
    listen 127.0.0.1:$port;
    root $site;
    location / {
      fastcgi_pass 127.0.0.1:$fastcgi;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
CONF

nohup fastcgi-mono-server4 /socket=tcp:127.0.0.1:$fastcgi /applications=/:"$site" > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
nohup nginx -c "$run/nginx.conf" > "$run/nginx.log" 2>&1 &

for _ in $(seq 1 60); do
  if curl -sf -o /dev/null "http://127.0.0.1:$port/Login.aspx"; then
    echo "Site started: http://127.0.0.1:$port/PharmacyStore/MultipleItemStockAdjustment.aspx"
    exit 0
  fi
  sleep 1
done
echo "Site did not answer on port $port; see $run/" >&2
exit 1
