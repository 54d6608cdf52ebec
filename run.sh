#!/usr/bin/env bash
# ./run.sh start: installs what is missing, builds, loads db/ and serves src/ at http://127.0.0.1:$PORT/ until stopped.
# ./run.sh test:  the same, then runs the tests in tests/ against the running site, and stops it.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD PORT=${PORT:-8080} FCGI_PORT=${FCGI_PORT:-9000} RUN=${RUN_DIR:-/tmp/emr-site}
export SITE_URL=${SITE_URL:-http://127.0.0.1:$PORT/}

setup() {
  local missing=()
  for p in mono-fastcgi-server4 nginx mariadb-server libmono-system-web-extensions4.0-cil libmono-system-data4.0-cil \
           libmono-system-transactions4.0-cil; do
    dpkg-query -W -f='${Status}' "$p" 2>/dev/null | grep -q "ok installed" || missing+=("$p")
  done
  command -v npm >/dev/null || missing+=(npm)
  if [ ${#missing[@]} -gt 0 ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends "${missing[@]}"
  fi
  (cd src && npm install --no-audit --no-fund --silent)
  dotnet build src/App.vbproj -nologo -v q
  if ! mysqladmin ping >/dev/null 2>&1; then service mariadb start >/dev/null; STARTED_DB=1; fi
  mysql < db/schema.sql
}

start_site() {
  mkdir -p "$RUN"
  cat > "$RUN/nginx.conf" <<CONF
daemon off; worker_processes 1; pid $RUN/nginx.pid; error_log $RUN/nginx-error.log;
events {}
http {
  access_log off; client_body_temp_path $RUN; fastcgi_temp_path $RUN;
  server {
    listen 127.0.0.1:$PORT;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME $ROOT/src\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$FCGI_PORT;
    }
  }
}
CONF
  fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:$FCGI_PORT > "$RUN/fastcgi.log" 2>&1 &
  FCGI_PID=$!
  nginx -c "$RUN/nginx.conf" -p "$RUN" &
  NGINX_PID=$!
  trap stop_site EXIT; trap "exit 1" INT TERM
  for _ in $(seq 60); do
    curl -sf -o /dev/null "${SITE_URL}Login.aspx" && return 0
    sleep 1
  done
  echo "the site did not answer; see $RUN/fastcgi.log" >&2; return 1
}

stop_site() {
  kill "$NGINX_PID" "$FCGI_PID" 2>/dev/null || true
  wait 2>/dev/null || true
  if [ -n "${STARTED_DB:-}" ]; then service mariadb stop >/dev/null; fi
}

setup
start_site
case "${1:-start}" in
  start)
    echo "Open ${SITE_URL}EMR/SpecialCareInstructions.aspx?IpNo=IP1001&DoCode=D001 (Ctrl+C stops it)"
    wait "$FCGI_PID" ;;
  test)
    dotnet test tests -nologo ;;
esac
