#!/usr/bin/env bash
# Installs what is missing, builds the page and starts the site: MariaDB with the schema, Mono's ASP.NET
# FastCGI server and nginx, on 127.0.0.1 only. PORT (8089) is the site's port, FCGI_PORT (9089) the FastCGI one.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8089} FCGI_PORT=${FCGI_PORT:-9089} RUN=$PWD/.run SITE=$PWD/site
missing=$(for p in mono-complete mono-fastcgi-server4 nginx-light mariadb-server llvm curl; do
    dpkg-query -W -f '${Status}' $p 2>/dev/null | grep -q "ok installed" || echo $p; done)
if [ -n "$missing" ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing
fi
dotnet build src/App.vbproj
mkdir -p "$RUN" "$SITE/App_Data"

if ! mariadb-admin ping >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql /run/mysqld
    mysqld_safe >"$RUN/mariadb.log" 2>&1 &
    for i in $(seq 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb -e "CREATE DATABASE IF NOT EXISTS patientfeedback; CREATE USER IF NOT EXISTS 'pf'@'127.0.0.1' IDENTIFIED BY 'pf';
            GRANT ALL ON patientfeedback.* TO 'pf'@'127.0.0.1'"
mariadb patientfeedback <src/schema.sql

pkill -f "fastcgi-mono-server4.*$SITE" || true
[ -f "$RUN/nginx.pid" ] && kill "$(cat "$RUN/nginx.pid")" 2>/dev/null && sleep 1 || true
nohup fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:$FCGI_PORT >"$RUN/fastcgi.log" 2>&1 &
cat >"$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$PORT;
        root $SITE;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
        }
    }
}
CONF
nginx -c "$RUN/nginx.conf"
for i in $(seq 120); do curl -sf -o /dev/null "http://127.0.0.1:$PORT/css/EMRStyle.css" && break; sleep 1; done
echo "Site: http://127.0.0.1:$PORT/PF/DepartmentRemarks.aspx?FbSlNo=1&Type=IP (sign in first: README)"
