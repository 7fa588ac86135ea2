#!/usr/bin/env bash
# Builds the site in src/ and serves it on http://127.0.0.1:$PORT/passwords/shared/clonefolder.aspx
# through mono-fastcgi-server4 behind nginx, until stopped (Ctrl+C or SIGTERM stops both).
# PORT defaults to 8080; the FastCGI server listens on FASTCGI_PORT (default PORT + 1).
set -euo pipefail
PORT="${PORT:-8080}"
FASTCGI_PORT="${FASTCGI_PORT:-$((PORT + 1))}"
ROOT="$(cd "$(dirname "$0")" && pwd)"
SITE="$ROOT/src"

dotnet build "$SITE/App.vbproj" -nologo -v quiet
[ -f "$SITE/App_Data/passwords.db" ] || sqlite3 "$SITE/App_Data/passwords.db" < "$SITE/App_Data/schema.sql"

RUN="$(mktemp -d)"
cat > "$RUN/nginx.conf" <<CONF
daemon off;
pid $RUN/nginx.pid;
error_log stderr;
events {}
http {
    access_log off;
    client_body_temp_path $RUN;
    fastcgi_temp_path $RUN;
    server {
        listen 127.0.0.1:$PORT;
        charset utf-8;
        root $SITE;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF

fastcgi-mono-server4 /applications=/:"$SITE/" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" &
MONO_PID=$!
nginx -c "$RUN/nginx.conf" -e stderr &
NGINX_PID=$!
trap 'kill $MONO_PID $NGINX_PID 2>/dev/null; wait; rm -rf "$RUN"' EXIT
trap 'exit 0' INT TERM
echo "Serving http://127.0.0.1:$PORT/passwords/shared/clonefolder.aspx"
wait -n
