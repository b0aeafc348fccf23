#!/bin/sh
# Serves this part's ASP.NET page on http://127.0.0.1:PORT/WebForm1.aspx (PORT: the first
# argument, 8080 when none), until stopped: Mono's ASP.NET server fastcgi-mono-server4 (Debian's
# mono-fastcgi-server4) behind nginx, since Debian's xsp4 no longer starts with Mono 6.8.
# Build esSDKSampleWeb.vbproj first: the page's classes load from bin/.
set -e
site=$(cd "$(dirname "$0")" && pwd)
port=${1:-8080}
run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
  access_log off;
  client_body_temp_path $run; fastcgi_temp_path $run; proxy_temp_path $run; uwsgi_temp_path $run; scgi_temp_path $run;
  server {
    listen 127.0.0.1:$port;
    root $site;
    location ~ ^/(bin|obj)/|\.sh\$ { deny all; }
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$((port + 1));
    }
  }
}
CONF
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$((port + 1)) &
servers=$!
nginx -c "$run/nginx.conf" &
servers="$servers $!"
trap 'kill $servers 2>/dev/null; rm -rf "$run"' EXIT
trap 'exit' INT TERM
wait
