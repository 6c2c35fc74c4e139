#!/usr/bin/env bash
# Installs what the site needs, builds it and serves it at http://127.0.0.1:8080/ with PostgreSQL.
#   bash site.sh start   keeps serving until stopped (Ctrl-C)
#   bash site.sh test    runs the tests against it, then stops it
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
run=$root/.run
mkdir -p "$run"

packages="mono-devel mono-fastcgi-server4 nginx-light postgresql"
dpkg -s $packages >/dev/null 2>&1 || {
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $packages
}

if [ ! -f src/App_JScript/jquery-1.9.1.min.js ]; then
  (cd "$run" && npm pack -s jquery@1.9.1 >/dev/null && tar xzf jquery-1.9.1.tgz)
  cp "$run/package/jquery.min.js" src/App_JScript/jquery-1.9.1.min.js
fi

# The role, the database and the schema, where they are missing.
service postgresql start
sql() { su postgres -c "psql -tAc \"$1\""; }
[ "$(sql "SELECT 1 FROM pg_roles WHERE rolname = 'hosts'")" = 1 ] || sql "CREATE ROLE hosts LOGIN PASSWORD 'hosts'"
[ "$(sql "SELECT 1 FROM pg_database WHERE datname = 'hosts'")" = 1 ] || sql "CREATE DATABASE hosts OWNER hosts"
PGPASSWORD=hosts psql -q -h localhost -U hosts hosts -f src/App_Data/schema.sql

dotnet build src/App.vbproj

cat > "$run/nginx.conf" <<EOF
pid $run/nginx.pid;
error_log $run/nginx.log;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:8080;
    root $root/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:9000;
    }
  }
}
EOF
fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:9000 &
server=$!
nginx -c "$run/nginx.conf"
trap 'nginx -c "$run/nginx.conf" -s stop; kill $server' EXIT
# The sign-in page answers 400 without a user name once Mono serves.
until [ "$(curl -s -o /dev/null -w '%{http_code}' http://127.0.0.1:8080/signin.aspx)" = 400 ]; do sleep 1; done

if [ "${1:-}" = test ]; then
  dotnet test tests
else
  echo "Serving http://127.0.0.1:8080/hosts/hosts/hostexistsalert.aspx; Ctrl-C stops it."
  wait $server
fi
