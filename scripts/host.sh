#!/bin/bash
# Starts (or, with "stop", stops) the web host: fastcgi-mono-server4 serving src/ behind nginx,
# at http://127.0.0.1:8080/. Expects a build in src/bin.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
run="$root/.run"
mkdir -p "$run"

[ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
[ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
rm -f "$run/nginx.pid" "$run/fastcgi.pid"
sleep 1
[ "$1" = stop ] && exit 0

export MONO_IOMAP=all
nohup fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9000 > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
sed -e "s|@ROOT@|$root|g" -e "s|@RUN@|$run|g" "$root/host/nginx.conf" > "$run/nginx.conf"
nginx -c "$run/nginx.conf"
for _ in $(seq 60); do
    [ "$(curl -s -o /dev/null -w "%{http_code}" http://127.0.0.1:8080/Login.wgx)" = 200 ] && exit 0
    sleep 1
done
echo "the host did not answer; see $run/fastcgi.log" >&2
exit 1
