#!/usr/bin/env bash
# Builds the site if needed, creates its database from App_Data/IxviNo.sql when the file is missing,
# and serves it on 127.0.0.1:$PORT (default 8080): nginx in front of fastcgi-mono-server4, both in
# the foreground until this script ends.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
site="$root/src"
port=${PORT:-8080}
export PATH="$root/stubs:$PATH"

dotnet build "$site" --nologo -v q
[ -f "$site/App_Data/IxviNo.db" ] || sqlite3 "$site/App_Data/IxviNo.db" < "$site/App_Data/IxviNo.sql"

tmp=$(mktemp -d)
cat > "$tmp/nginx.conf" <<CONF
daemon off;
user root;
pid $tmp/nginx.pid;
error_log $tmp/error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $tmp;
    client_max_body_size 20m;
    server {
        listen 127.0.0.1:$port;
        root $site;
        index Default.aspx;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass unix:$tmp/fastcgi.sock;
        }
    }
}
CONF

pids=()
trap 'exit' INT TERM
trap 'kill "${pids[@]}" 2>/dev/null; wait; rm -rf "$tmp"' EXIT
fastcgi-mono-server4 /applications=/:"$site" /socket=unix:"$tmp/fastcgi.sock" & pids+=($!)
nginx -c "$tmp/nginx.conf" & pids+=($!)
echo "IxviNo on http://127.0.0.1:$port/"
wait -n
