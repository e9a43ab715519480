#!/bin/bash
# Hosts the QBWS web service (this folder, its bin/QBWS.dll built first) on http://127.0.0.1:$QBWS_PORT/QBWS.asmx
# with nginx in front of fastcgi-mono-server4. Runtime files go to $QBWS_RUN (default /tmp/qbws-$QBWS_PORT).
# Usage: bash 006_QBWS/src/serve.sh start|stop
set -e
root="$(cd "$(dirname "$0")" && pwd)"
port="${QBWS_PORT:-8080}"
run="${QBWS_RUN:-/tmp/qbws-$port}"
url="http://127.0.0.1:$port/QBWS.asmx"

up() { [ "$(curl -s --noproxy '*' -o /dev/null -w '%{http_code}' --max-time 60 "$url")" = 200 ]; }

stop() {
  [ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
  [ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
  rm -f "$run/nginx.pid" "$run/fastcgi.pid" "$run/fastcgi.sock"
}

start() {
  if up; then return 0; fi
  stop
  [ -f "$root/bin/QBWS.dll" ] || { echo "build first: dotnet build $root/QBWS.csproj" >&2; exit 1; }
  mkdir -p "$run"
  sed -e "s#@RUN@#$run#g" -e "s#@ROOT@#$root#g" -e "s#@PORT@#$port#g" "$root/nginx.conf" > "$run/nginx.conf"
  nohup fastcgi-mono-server4 --applications="/:$root" --socket=unix --filename="$run/fastcgi.sock" \
    --logfile="$run/fastcgi.log" --loglevels=Standard > "$run/fastcgi.out" 2>&1 &
  echo $! > "$run/fastcgi.pid"
  for i in $(seq 100); do [ -S "$run/fastcgi.sock" ] && break; sleep 0.2; done
  chmod 666 "$run/fastcgi.sock" 2>/dev/null || true
  nginx -p "$run" -c "$run/nginx.conf"
  for i in $(seq 30); do up && return 0; sleep 1; done
  echo "QBWS did not start, see $run" >&2; exit 1
}

case "$1" in
  start) start ;;
  stop) stop ;;
  *) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
