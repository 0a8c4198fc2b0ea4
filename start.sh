#!/usr/bin/env bash
# Builds, then starts the page on 127.0.0.1: MariaDB with db/schema.sql, the Mono FastCGI server and nginx.
# What an earlier start left running is stopped first.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD run=$PWD/.run db=$PWD/.run/db
page=http://127.0.0.1:8080/privado/ingresomedicina.aspx

[ -d node_modules ] || npm ci
dotnet build src/App.vbproj -v quiet -nologo

mkdir -p "$run"
mariadb-admin --socket="$db/mariadb.sock" shutdown 2>/dev/null || true
for pidfile in "$run/fastcgi.pid" "$run/nginx.pid"; do
    pid=$(cat "$pidfile" 2>/dev/null) || continue
    # Mono takes a while to let its port go: wait for it to end, and make it end after ten seconds.
    kill "$pid" 2>/dev/null && { timeout 10 tail --pid="$pid" -f /dev/null || kill -9 "$pid"; } || true
done

[ -d "$db/mysql" ] || mariadb-install-db --user=mysql --datadir="$db" >"$run/mariadb-install.log"
mariadbd --user=mysql --datadir="$db" --socket="$db/mariadb.sock" --port=3307 --bind-address=127.0.0.1 \
    --skip-name-resolve >"$run/mariadb.log" 2>&1 &
until mariadb-admin --socket="$db/mariadb.sock" ping >/dev/null 2>&1; do sleep 0.5; done
mariadb --socket="$db/mariadb.sock" <db/schema.sql

fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9101 >"$run/fastcgi.log" 2>&1 &
echo $! >"$run/fastcgi.pid"
nginx -p "$root/" -c conf/nginx.conf -e "$run/nginx-error.log"

until curl -sf -o /dev/null "$page"; do sleep 1; done
echo "Page: $page"
