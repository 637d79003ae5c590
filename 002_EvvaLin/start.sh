#!/usr/bin/env bash
# Serves the site (built with `dotnet build 002_EvvaLin/src/EvvaLin.vbproj`) at
# http://127.0.0.1:8080/EvvaLin/ : nginx in front of fastcgi-mono-server4 (port 9000), the site
# root being 002_EvvaLin/src (the .aspx files, web.config and bin/). Starts the database first.
# Idempotent: a server that is already running is left as it is. Logs in /tmp/evvalin-web.
set -euo pipefail
cd "$(dirname "$0")/.."
PORT=${EVVALIN_PORT:-8080}
FCGI=${EVVALIN_FCGI_PORT:-9000}
RUN=/tmp/evvalin-web
SITE=$PWD/002_EvvaLin/src
db/start.sh
mkdir -p "$RUN"
listening() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
if ! listening "$FCGI"; then
  MONO_IOMAP=all nohup fastcgi-mono-server4 "/applications=/EvvaLin:$SITE" "/socket=tcp:127.0.0.1:$FCGI" \
    >>"$RUN/fastcgi.log" 2>&1 </dev/null &
fi
if ! listening "$PORT"; then
  sed -e "s#@RUN@#$RUN#g" -e "s#@SITE@#$SITE#g" -e "s#@PORT@#$PORT#g" -e "s#@FCGI@#$FCGI#g" \
    002_EvvaLin/nginx.conf >"$RUN/nginx.conf"
  nginx -e "$RUN/nginx-error.log" -c "$RUN/nginx.conf"
fi
for _ in $(seq 60); do
  listening "$FCGI" && listening "$PORT" && exit 0
  sleep 1
done
echo "the site did not start: see $RUN" >&2
exit 1
