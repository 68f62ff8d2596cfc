#!/usr/bin/env bash
# Builds the site and starts it on 127.0.0.1: a PostgreSQL cluster with db/schema.sql (port
# 55432), an FTP server for the images (2121), fastcgi-mono-server4 (9000) behind nginx (8080).
# Everything runs from $EMR_RUN (default /tmp/emr-site); scripts/stop.sh stops it.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
run=${EMR_RUN:-/tmp/emr-site}
pgbin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -1)
"$root/scripts/stop.sh" >/dev/null 2>&1 || true
rm -rf "$run"; mkdir -p "$run/ftp/OPerImages" "$run/nginx"
chmod 755 "$run"

dotnet build "$root/src/App.vbproj" -nologo -v q
dotnet build "$root/stubs/Login/Login.vbproj" -nologo -v q

# PostgreSQL, owned by the postgres user, reached over TCP with trust on loopback.
chown postgres "$run"
su postgres -c "$pgbin/initdb -D $run/pg -A trust -U postgres -E UTF8 >$run/initdb.log"
su postgres -c "$pgbin/pg_ctl -D $run/pg -l $run/pg.log -w -o \"-p 55432 -k $run -c listen_addresses=127.0.0.1\" start >/dev/null"
psql -h 127.0.0.1 -p 55432 -U postgres -q -c "CREATE DATABASE emr"
psql -h 127.0.0.1 -p 55432 -U postgres -d emr -q -v ON_ERROR_STOP=1 -f "$root/db/schema.sql"

# FTP store of the images, with the user and password of the hospital settings row.
nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -d "$run/ftp" -u emrftp -P emrftp >"$run/ftp.log" 2>&1 &
echo $! >"$run/ftp.pid"

# The ASP.NET host and nginx in front of it; nginx also serves the FTP root as the web image path.
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$root/web" /socket=tcp:127.0.0.1:9000 >"$run/mono.log" 2>&1 &
echo $! >"$run/mono.pid"
cat >"$run/nginx/nginx.conf" <<CONF
daemon on;
pid $run/nginx/nginx.pid;
error_log $run/nginx/error.log;
events { worker_connections 64; }
http {
  access_log $run/nginx/access.log;
  client_body_temp_path $run/nginx; fastcgi_temp_path $run/nginx; proxy_temp_path $run/nginx;
  client_max_body_size 20m;
  server {
    listen 127.0.0.1:8080;
    root $root/web;
    location /PatientImages/ { alias $run/ftp/; }
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:9000;
    }
  }
}
CONF
nginx -c "$run/nginx/nginx.conf" -p "$run/nginx"

# The first request compiles nothing but loads the host; wait until it answers.
for i in $(seq 1 60); do
  code=$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:8080/Login.aspx" || true)
  [ "$code" = "200" ] && break
  sleep 1
done
echo "Sign in at http://127.0.0.1:8080/Login.aspx, then open:"
echo "http://127.0.0.1:8080/EMR/OperationNotes.aspx?pt_no=P1&DoCode=D1&OPIP=IP&IPNo=IP1&TBLMEDI=Y"
