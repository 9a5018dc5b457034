#!/usr/bin/env bash
# Starts the site: builds it, starts MariaDB (keeping an existing database), then fastcgi-mono-server4
# behind nginx on 127.0.0.1, and prints the address. "scripts/start.sh stop" stops the site.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
site=$root/002_Esperanto/src
port=${ESPERANTO_PORT:-8080}
fastcgi=${ESPERANTO_FASTCGI_PORT:-9000}
run=${ESPERANTO_RUN_DIR:-/tmp/esperanto-site}

for pidfile in "$run/fastcgi.pid" "$run/nginx.pid"; do
  [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null || true
  rm -f "$pidfile"
done
[ "${1:-}" = "stop" ] && exit 0

dotnet build "$site/Esperanto.vbproj" -nologo -v quiet
bash "$root/scripts/db.sh" --keep
mkdir -p "$run"
export PATH=$root/stubs:$PATH
setsid fastcgi-mono-server4 /applications=/:"$site"/ /socket=tcp:127.0.0.1:"$fastcgi" \
  </dev/null >"$run/fastcgi.log" 2>&1 &
echo $! >"$run/fastcgi.pid"
sed -e "s#@RUN@#$run#g" -e "s#@SITE@#$site#g" -e "s#@PORT@#$port#g" -e "s#@FASTCGI@#$fastcgi#g" \
  "$root/002_Esperanto/nginx.conf" >"$run/nginx.conf"
setsid nginx -c "$run/nginx.conf" </dev/null >"$run/nginx.log" 2>&1 &
echo $! >"$run/nginx.pid"
for _ in $(seq 120); do
  curl -sf -o /dev/null "http://127.0.0.1:$port/" && break
  sleep 1
done
echo "Esperanto at http://127.0.0.1:$port/"
