#!/usr/bin/env bash
# Builds the site, creates its database when missing, and serves it with fastcgi-mono-server4
# behind nginx on 127.0.0.1. Running it again restarts both. PORT sets the port (8080).
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
site="$root/src"
run="$root/.run"
port=${PORT:-8080}
db="$site/App_Data/PainAssessment.db"

dotnet build "$root/stubs/Stubs.vbproj" -nologo -v q

if [ ! -f "$db" ]; then
  sqlite3 "$db" < "$site/App_Data/Schema.sql"
  sqlite3 "$db" < "$root/stubs/seed.sql"
fi

mkdir -p "$run"
[ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
[ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
sleep 1
rm -f "$run/fastcgi.sock"

setsid nohup fastcgi-mono-server4 --applications=/:"$site" --socket=unix:"$run/fastcgi.sock" \
  > "$run/fastcgi.log" 2>&1 < /dev/null &
echo $! > "$run/fastcgi.pid"

cat > "$run/nginx.conf" <<CONF
user root;
worker_processes 1;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 64; }
http {
  access_log off;
  server {
    listen 127.0.0.1:$port;
    root $site;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass unix:$run/fastcgi.sock;
    }
  }
}
CONF
nginx -c "$run/nginx.conf" -p "$run"

url="http://127.0.0.1:$port/Login.aspx"
for _ in $(seq 60); do
  curl -fs -o /dev/null "$url" && break
  sleep 1
done
curl -fs -o /dev/null "$url" || { echo "the site did not answer; see $run/fastcgi.log" >&2; exit 1; }
echo "Serving on http://127.0.0.1:$port/CareDesk/PainAssessment.aspx (sign in at $url)"
