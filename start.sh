#!/usr/bin/env bash
# Installs what is missing, builds the site and serves the Uniform Issue List page on 127.0.0.1:
# MariaDB (port from the connection string in src/web.config), fastcgi-mono-server4 and nginx.
# Settings: PORT (web, 8080), FASTCGI_PORT (9000), RUN_DIR (.run: database, logs, nginx files),
# FRESH=1 (start on a new database). Runs until stopped.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
RUN_DIR=$ROOT/${RUN_DIR:-.run}
DB_PORT=$(grep -o 'Port=[0-9]*' src/web.config | cut -d= -f2)
SUDO=$([ "$(id -u)" = 0 ] || echo sudo)

missing=()
for pkg in mono-complete mono-fastcgi-server4 nginx-light mariadb-server llvm curl; do
    dpkg -s "$pkg" >/dev/null 2>&1 || missing+=("$pkg")
done
if [ ${#missing[@]} -gt 0 ]; then
    $SUDO apt-get update -q
    $SUDO env DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${missing[@]}"
fi

dotnet build src/App.vbproj

if [ "${FRESH:-}" = 1 ]; then rm -rf "$RUN_DIR"; fi
mkdir -p "$RUN_DIR/nginx"
pids=()
trap 'exit' INT TERM
trap 'kill "${pids[@]}" 2>/dev/null; wait' EXIT

DB=$RUN_DIR/db
new_db=
if [ ! -d "$DB/mysql" ]; then
    mariadb-install-db --user=root --datadir="$DB" --auth-root-authentication-method=normal >"$RUN_DIR/mariadb-install.log"
    new_db=1
fi
mariadbd --user=root --datadir="$DB" --socket="$DB/sock" --port="$DB_PORT" --bind-address=127.0.0.1 \
    --pid-file="$DB/pid" >"$RUN_DIR/mariadb.log" 2>&1 &
pids+=($!)
for _ in $(seq 60); do
    mariadb --socket="$DB/sock" -e 'SELECT 1' >/dev/null 2>&1 && break
    sleep 0.5
done
if [ -n "$new_db" ]; then
    mariadb --socket="$DB/sock" -e 'CREATE DATABASE laundry'
    cat src/App_Data/schema.sql stubs/sample-data.sql | mariadb --socket="$DB/sock" laundry
fi

fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" >"$RUN_DIR/fastcgi.log" 2>&1 &
pids+=($!)
cat >"$RUN_DIR/nginx/nginx.conf" <<EOF
pid $RUN_DIR/nginx/nginx.pid;
error_log $RUN_DIR/nginx/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN_DIR/nginx/body;
    proxy_temp_path $RUN_DIR/nginx/proxy;
    fastcgi_temp_path $RUN_DIR/nginx/fastcgi;
    uwsgi_temp_path $RUN_DIR/nginx/uwsgi;
    scgi_temp_path $RUN_DIR/nginx/scgi;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT/src;
        location / {
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
EOF
nginx -c "$RUN_DIR/nginx/nginx.conf" -g 'daemon off;' &
pids+=($!)
echo "Uniform Issue List: http://127.0.0.1:$PORT/Laundry/UniformIssueList.aspx"
wait
