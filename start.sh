#!/bin/bash
# Serves src/ at http://127.0.0.1:${PORT:-8080}/: nginx in front of mono-fastcgi-server4, both in
# the foreground, both stopped when this script ends. Build first (see README.md).
root=$(cd "$(dirname "$0")/src" && pwd)
tmp=$(mktemp -d)
cat > "$tmp/nginx.conf" <<CONF
daemon off;
master_process off;
pid $tmp/nginx.pid;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    server {
        listen 127.0.0.1:${PORT:-8080};
        root $root;
        location = /css/bootstrap.min.css {
            alias /usr/share/javascript/bootstrap/css/bootstrap.min.css;
        }
        location / {
            fastcgi_pass unix:$tmp/mono.sock;
            include /etc/nginx/fastcgi.conf;
        }
    }
}
CONF
trap 'kill $(jobs -p) 2>/dev/null; wait; rm -rf "$tmp"' EXIT
trap 'exit 0' INT TERM
fastcgi-mono-server4 /applications=/:"$root" /socket=unix:"$tmp/mono.sock" &
nginx -c "$tmp/nginx.conf" &
wait -n
