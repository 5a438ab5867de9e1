#!/usr/bin/env bash
# Builds the site and starts it: MariaDB (unless it runs already), the program's database, user and tables,
# fastcgi-mono-server4 serving src/, and nginx in front of it on 127.0.0.1:$PORT (default 8080).
# Runs until interrupted; then it stops only what it started.
set -e
cd "$(dirname "$0")"
PORT="${PORT:-8080}"
run="$PWD/.run/$PORT"
mkdir -p "$run"
dotnet build App.slnx -nologo -v:q >"$run/build.log" || { cat "$run/build.log"; exit 1; }

started=()
stop_db=no
cleanup() {
  for pid in "${started[@]}"; do kill "$pid" 2>/dev/null || true; done
  [ "$stop_db" = yes ] && mysqladmin shutdown 2>/dev/null || true
  wait 2>/dev/null || true
}
trap cleanup EXIT
trap 'exit 0' INT TERM

if ! mysqladmin ping --silent >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  mysqld_safe --bind-address=127.0.0.1 >"$run/mariadb.log" 2>&1 &
  stop_db=yes
  for _ in $(seq 60); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 1; done
fi
new=$(mysql -N -e "SELECT COUNT(*) = 0 FROM information_schema.schemata WHERE schema_name = 'pharmacystore'")
mysql -e "CREATE DATABASE IF NOT EXISTS pharmacystore;
  CREATE USER IF NOT EXISTS 'pharmacy'@'localhost' IDENTIFIED BY 'pharmacy';
  CREATE USER IF NOT EXISTS 'pharmacy'@'127.0.0.1' IDENTIFIED BY 'pharmacy';
  GRANT ALL ON pharmacystore.* TO 'pharmacy'@'localhost';
  GRANT ALL ON pharmacystore.* TO 'pharmacy'@'127.0.0.1';"
mysql pharmacystore < src/App_Data/schema.sql
[ "$new" = 1 ] && mysql pharmacystore < stubs/sample-data.sql

rm -f "$run/fcgi.sock"
fastcgi-mono-server4 /applications=/:"$PWD/src/" /socket=unix:"$run/fcgi.sock" >"$run/mono.log" 2>&1 &
started+=($!)
cat >"$run/nginx.conf" <<CONF
user root;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:$PORT;
    root $PWD/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass unix:$run/fcgi.sock;
    }
  }
}
CONF
nginx -c "$run/nginx.conf" -g 'daemon off;' &
started+=($!)
for _ in $(seq 120); do curl -s -o /dev/null "http://127.0.0.1:$PORT/SignIn.aspx" && break; sleep 1; done
echo "Sign in:  http://127.0.0.1:$PORT/SignIn.aspx"
echo "Page:     http://127.0.0.1:$PORT/PharmacyStore/IndentAuthorize.aspx"
wait
