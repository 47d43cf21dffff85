#!/usr/bin/env bash
# Builds the site and serves it at http://127.0.0.1:$PORT/BG/BGAmendment.aspx (PORT defaults to
# 8080): fastcgi-mono-server4 runs src/ on 127.0.0.1:$PORT+1 and nginx passes every request to it.
# Ctrl-C (or TERM) stops both.
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
port=${PORT:-8080}
run=$root/host/run/$port
dotnet build "$root/src/App.vbproj" -nologo -v q
mkdir -p "$run"
sed -e "s|@RUN@|$run|g" -e "s|@ROOT@|$root/src|g" -e "s|@PORT@|$port|g" -e "s|@FASTCGI_PORT@|$((port + 1))|g" \
    "$root/host/nginx.conf" > "$run/nginx.conf"
fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:$((port + 1)) > "$run/fastcgi.log" 2>&1 &
mono_pid=$!
nginx -c "$run/nginx.conf" &
nginx_pid=$!
trap 'kill $nginx_pid $mono_pid 2>/dev/null; wait' EXIT
trap 'exit 0' INT TERM
echo "Serving http://127.0.0.1:$port/BG/BGAmendment.aspx"
wait
