#!/usr/bin/env bash
# Builds the site and serves it on 127.0.0.1:$PORT (8080 by default): nginx in front of fastcgi-mono-server4 (port $FASTCGI_PORT, 9000 by default).
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
dotnet build src/App.vbproj -nologo -v q
mkdir -p obj
cat > obj/nginx.conf <<CONF
daemon off;
user $(id -un) $(id -gn);
pid $PWD/obj/nginx.pid;
error_log stderr;
events {}
http {
    access_log off;
    client_body_temp_path $PWD/obj;
    fastcgi_temp_path $PWD/obj;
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
fastcgi-mono-server4 /applications=/:"$PWD/site" /socket=tcp:127.0.0.1:$FASTCGI_PORT &
mono_pid=$!
nginx -c "$PWD/obj/nginx.conf" &
nginx_pid=$!
trap 'kill $mono_pid $nginx_pid 2>/dev/null; exit' INT TERM EXIT
echo "Serving http://127.0.0.1:$PORT/Laundry/LaundryItemDamage.aspx"
wait
