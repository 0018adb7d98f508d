#!/usr/bin/env bash
# Builds and serves the report page: MariaDB, fastcgi-mono-server4 for src/ and nginx in front of it on
# 127.0.0.1:8080. `./run.sh` serves until Ctrl-C; `./run.sh test` loads the tests' data and runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
missing=""
for package in mono-devel mono-fastcgi-server4 nginx-light mariadb-server; do
    dpkg -s "$package" >/dev/null 2>&1 || missing="$missing $package"
done
if [ -n "$missing" ]; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing
fi

pids=()
stop() { [ ${#pids[@]} -eq 0 ] || kill "${pids[@]}" 2>/dev/null || true; wait; }
trap stop EXIT
trap 'exit 130' INT TERM

if ! mysqladmin ping --silent 2>/dev/null; then
    mkdir -p /run/mysqld && chown mysql: /run/mysqld
    mariadbd --user=mysql >/dev/null 2>&1 &
    pids+=($!)
    until mysqladmin ping --silent >/dev/null 2>&1; do sleep 1; done
fi
mysql -e "CREATE DATABASE IF NOT EXISTS pos; CREATE USER IF NOT EXISTS 'pos'@'127.0.0.1' IDENTIFIED BY 'pos'; GRANT ALL ON pos.* TO 'pos'@'127.0.0.1'"
mysql pos < db/schema.sql

dotnet build src/App.vbproj -nologo -v q
mkdir -p .run
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 > .run/fastcgi.log 2>&1 &
pids+=($!)
nginx -p "$PWD/.run" -c "$PWD/nginx.conf" -e "$PWD/.run/nginx-error.log" &
pids+=($!)
url=http://127.0.0.1:8080/Report_CheckRedeemSummary.aspx
# The first request compiles the markup and takes a while.
for i in $(seq 120); do curl -sf -o /dev/null "$url" && break; sleep 2; done

if [ "${1:-}" = test ]; then
    mysql pos < tests/data.sql
    dotnet test tests/Tests.vbproj -nologo
else
    echo "Serving $url; Ctrl-C stops."
    wait
fi
