#!/usr/bin/env bash
# Installs what is missing, builds the page and starts it on 127.0.0.1 with the SQL Server stand-in of stubs/,
# fastcgi-mono-server4 and nginx, then prints the page's URL. "bash start.sh stop" ends what it started.
set -euo pipefail
cd "$(dirname "$0")"
top=$PWD
run=$top/.run
page_port=8089
fastcgi_port=9089
sql_port=$(sed -n 's/.*Data Source=127\.0\.0\.1,\([0-9]*\).*/\1/p' site/web.config)

stop() {
  for pid_file in "$run"/*.pid; do
    [[ -f $pid_file ]] && kill "$(cat "$pid_file")" 2>/dev/null || true
    rm -f "$pid_file"
  done
}
stop
[[ ${1:-} == stop ]] && exit 0
mkdir -p "$run/tmp"

if ! command -v fastcgi-mono-server4 >/dev/null || ! command -v nginx >/dev/null; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends mono-fastcgi-server4 nginx-light \
    libmono-system-web-extensions4.0-cil libmono-system-data4.0-cil curl
fi
[[ -d node_modules ]] || npm ci --no-audit --no-fund

dotnet build src/App.vbproj --nologo -v q
dotnet build stubs/SqlServerStandIn --nologo -v q
mkdir -p site/jqueryui/js site/jqueryui/css/cupertino
cp node_modules/jquery/dist/jquery.min.js node_modules/jquery-ui-dist/jquery-ui.min.js site/jqueryui/js/
cp -r node_modules/jquery-ui-themes/themes/cupertino/images site/jqueryui/css/cupertino/
cp node_modules/jquery-ui-themes/themes/cupertino/jquery-ui.css site/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css

dotnet stubs/SqlServerStandIn/bin/Debug/net10.0/SqlServerStandIn.dll "$sql_port" "$run/PharmacyStore.db" \
  src/App_Data/Schema.sql stubs/SqlServerStandIn/SampleData.sql > "$run/sql-server.log" 2>&1 &
echo $! > "$run/sql-server.pid"
fastcgi-mono-server4 --applications=/:"$top/site" --socket=tcp:127.0.0.1:"$fastcgi_port" > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
cat > "$run/nginx.conf" <<EOF
daemon off;
pid $run/nginx-master.pid;
error_log $run/nginx-error.log;
events {}
http {
  include /etc/nginx/mime.types;
  access_log off;
  client_body_temp_path $run/tmp;
  fastcgi_temp_path $run/tmp;
  server {
    listen 127.0.0.1:$page_port;
    root $top/site;
    location ~ \.(aspx|axd)\$ {
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
      fastcgi_pass 127.0.0.1:$fastcgi_port;
    }
    location ~ ^/(css|jqueryui)/ {}
    location / { return 404; }
  }
}
EOF
nginx -e "$run/nginx-error.log" -c "$run/nginx.conf" > /dev/null 2>&1 &
echo $! > "$run/nginx.pid"

url=http://127.0.0.1:$page_port/PharmacyStore/AbcClassUpdation.aspx
for _ in $(seq 120); do
  curl -sf -o /dev/null "$url" && { echo "$url"; exit 0; }
  sleep 1
done
echo "start.sh: the page did not answer at $url; see $run/*.log" >&2
exit 1
