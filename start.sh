#!/usr/bin/env bash
# Installs what the site needs, starts PostgreSQL with the schema, builds the page and serves it on
# http://127.0.0.1:8080 (nginx in front of Mono's fastcgi-mono-server4). `./start.sh stop` stops it.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
run=$root/.run
mkdir -p "$run/tmp"

# Stop what an earlier start left running.
[ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
[ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
rm -f "$run/nginx.pid" "$run/fastcgi.pid"
[ "${1:-}" = stop ] && exit 0

packages="postgresql mono-fastcgi-server4 nginx-light binutils-mingw-w64-x86-64 curl ${TEST_PACKAGES:-}"
if ! dpkg -s $packages >/dev/null 2>&1; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q $packages
fi

# A socket lock that a killed server left behind stops the start when its PID has been taken again.
pg_isready -q || rm -f /var/run/postgresql/.s.PGSQL.*.lock
service postgresql start
as_postgres() { su postgres -c "psql -q -tA -c \"$1\""; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'theatre'")" = 1 ] || as_postgres "CREATE ROLE theatre LOGIN PASSWORD 'theatre'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'theatre'")" = 1 ] || as_postgres "CREATE DATABASE theatre OWNER theatre"
PGPASSWORD=theatre psql -q -h localhost -U theatre -d theatre -f db/schema.sql

command -v npm >/dev/null || DEBIAN_FRONTEND=noninteractive apt-get install -y -q npm
npm install --prefix src --no-audit --no-fund
dotnet build src/App.vbproj -nologo -v q

cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx.log;
events {}
http {
  include /etc/nginx/mime.types;
  access_log off;
  client_body_temp_path $run/tmp;
  fastcgi_temp_path $run/tmp;
  proxy_temp_path $run/tmp;
  uwsgi_temp_path $run/tmp;
  scgi_temp_path $run/tmp;
  server {
    listen 127.0.0.1:8080;
    root $root/src;
    location /node_modules/ {}
    location /Img/ {}
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:9000;
    }
  }
}
CONF
nohup fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9000 >"$run/fastcgi.log" 2>&1 </dev/null &
echo $! >"$run/fastcgi.pid"
nginx -p "$run" -c "$run/nginx.conf"

for _ in $(seq 60); do
  curl -sf -o /dev/null http://127.0.0.1:8080/Login.aspx && { echo "Serving http://127.0.0.1:8080/Theatre/PreviouslyCompletedSurgeryList.aspx"; exit 0; }
  sleep 1
done
echo "The site did not answer; see $run/fastcgi.log" >&2
exit 1
