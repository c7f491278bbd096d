#!/usr/bin/env bash
# bash run.sh start: builds and serves the site on http://127.0.0.1:8080/ until Ctrl+C.
# bash run.sh test: the same in the background, then the tests; exits with their status.
set -euo pipefail
cd "$(dirname "$0")"
root=$(pwd)
mode=${1:-}
[ "$mode" = start ] || [ "$mode" = test ] || { echo "usage: bash run.sh start|test" >&2; exit 2; }

missing=()
for package in mono-devel mono-fastcgi-server4 libmono-http4.0-cil nginx-light mariadb-server; do
  dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}"
fi

dotnet build src/App.vbproj -nologo -v q
mkdir -p .run

started_mariadb=
pids=()
stop() {
  for pid in "${pids[@]}"; do kill "$pid" 2>/dev/null || true; done
  wait 2>/dev/null || true
  [ -z "$started_mariadb" ] || /etc/init.d/mariadb stop >/dev/null || true
}
trap stop EXIT
trap 'exit 130' INT TERM

if ! mariadb-admin ping >/dev/null 2>&1; then
  /etc/init.d/mariadb start >/dev/null
  started_mariadb=1
fi
mariadb -e "CREATE DATABASE IF NOT EXISTS security;
  CREATE USER IF NOT EXISTS 'security'@'localhost' IDENTIFIED BY 'security';
  GRANT ALL ON security.* TO 'security'@'localhost';"
mariadb security < src/App_Data/schema.sql

PATH="$root/stubs:$PATH" fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9000 \
  > .run/fastcgi.log 2>&1 &
pids+=($!)
nginx -p "$root/" -c nginx.conf -e .run/nginx-error.log &
pids+=($!)

address=http://127.0.0.1:8080/passwordreset.aspx
for _ in $(seq 120); do
  [ "$(curl -s -o /dev/null -w '%{http_code}' "$address")" = 401 ] && break
  sleep 1
done

if [ "$mode" = start ]; then
  echo "The site is up: $address (Ctrl+C stops it)"
  wait
else
  dotnet test tests/Tests.vbproj -nologo
fi
