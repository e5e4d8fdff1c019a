#!/usr/bin/env bash
# Builds the site, starts PostgreSQL with db/schema.sql and the sample data (stubs/sample-data.sql)
# in a fresh "storeissue" database, then serves src/ with fastcgi-mono-server4 behind nginx, and
# prints the page's address. PORT (default 8080) is nginx's port on 127.0.0.1.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
port=${PORT:-8080}
mkdir -p .run

dotnet build src/App.vbproj -nologo -v q

# An earlier start's site goes first: it holds connections to the database that is dropped below.
[ -f .run/nginx.pid ] && kill "$(cat .run/nginx.pid)" 2>/dev/null || true
[ -f .run/fastcgi.pid ] && kill "$(cat .run/fastcgi.pid)" 2>/dev/null || true
sleep 1

service postgresql start >/dev/null
runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 <<'SQL'
select 'create role storeissue login password ''storeissue''' where not exists (select from pg_roles where rolname = 'storeissue')\gexec
drop database if exists storeissue with (force);
create database storeissue owner storeissue;
SQL
PGPASSWORD=storeissue psql -q -h 127.0.0.1 -U storeissue -d storeissue -v ON_ERROR_STOP=1 \
    -f db/schema.sql -f stubs/sample-data.sql >/dev/null

nohup fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:9000 >.run/fastcgi.log 2>&1 &
echo $! >.run/fastcgi.pid

cat >.run/nginx.conf <<NGINX
pid $root/.run/nginx.pid;
error_log $root/.run/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $root/.run/body;
    server {
        listen 127.0.0.1:$port;
        root $root/src;
        location / {
            fastcgi_pass 127.0.0.1:9000;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
NGINX
nginx -c "$root/.run/nginx.conf"

url="http://127.0.0.1:$port/PharmacyStore/StoreIssue.aspx"
for _ in $(seq 60); do
    curl -s -o /dev/null -f "$url" && break
    sleep 1
done
echo "$url"
