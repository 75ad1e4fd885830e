#!/usr/bin/env bash
# Builds the site and serves it on 127.0.0.1:$PORT (8080 unless set) under fastcgi-mono-server4
# behind nginx. "./site.sh start" serves until Ctrl+C; "./site.sh test" serves, runs the tests
# against the site and stops what it started.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
export SITE="http://127.0.0.1:$PORT"

npm ci --silent --no-audit --no-fund
cp node_modules/jquery/dist/jquery.min.js site/App_JScript/jquery-3.4.1.min.js
dotnet build src -nologo -v q

run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx.log;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:$PORT;
    root $PWD/site;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
    }
  }
}
CONF
fastcgi-mono-server4 /applications=/:"$PWD/site/" /socket=tcp:127.0.0.1:$FASTCGI_PORT > "$run/mono.log" 2>&1 &
mono=$!
nginx -c "$run/nginx.conf" -g 'daemon off;' &
web=$!
trap 'kill $mono $web; wait' EXIT
trap exit INT TERM
for _ in $(seq 60); do
  curl -sf -o /dev/null "$SITE/App_Themes/stylesheet-8000.css" && break
  sleep 1
done
echo "Serving $SITE/admin/sitelocations/introduction.aspx"

if [ "${1:-start}" = test ]; then
  dotnet build tests -nologo -v q
  mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Tests.dll
else
  wait $mono
fi
