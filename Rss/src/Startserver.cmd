#!/bin/bash
# Startserver.cmd: starts the RSS web site from this folder. fastcgi-mono-server4 serves the folder
# as /rss (MONO_IOMAP=all) and nginx listens on port 39990, all addresses, handing every request to
# it. Returns once both run. Their pids, logs and nginx's configuration are kept in
# ${TMPDIR:-/tmp}/rss-site; stop them with: kill $(cat /tmp/rss-site/*.pid)
site=$(cd "$(dirname "$0")" && pwd)
run=${TMPDIR:-/tmp}/rss-site
mkdir -p "$run"
cat > "$run/nginx.conf" <<EOF
pid $run/nginx.pid;
error_log $run/nginx.log;
events {}
http {
  access_log off;
  server {
    listen 39990;
    location / {
      fastcgi_pass 127.0.0.1:39991;
      include /etc/nginx/fastcgi_params;
      fastcgi_index default.aspx;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME $site\$fastcgi_script_name;
    }
  }
}
EOF
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/rss:"$site" /socket=tcp:127.0.0.1:39991 > "$run/fastcgi.log" 2>&1 < /dev/null &
echo $! > "$run/fastcgi.pid"
nginx -p "$run" -c "$run/nginx.conf" -e "$run/nginx.log" || exit 1
until (exec 3<> /dev/tcp/127.0.0.1/39991) 2> /dev/null; do sleep 0.2; done
