#!/usr/bin/env bash
# Starts the In-Theatre screen on http://localhost:8080/ : PostgreSQL (database "his" and its schema made when
# missing), both projects built into src/bin, fastcgi-mono-server4 and nginx serving the web root src/.
set -e
cd "$(dirname "$0")"
root=$PWD/src
service postgresql start
sql() { su postgres -c "psql -qtAc \"$1\" $2"; }
[ -n "$(sql "select 1 from pg_roles where rolname = 'his'")" ] || sql "create role his login password 'his'"
if [ -z "$(sql "select 1 from pg_database where datname = 'his'")" ]; then
    sql "create database his owner his"
    sql "create extension orafce" his
    PGPASSWORD=his psql -q -v ON_ERROR_STOP=1 -h localhost -U his -d his -f src/App_Data/Theatre.sql
fi
dotnet build -nologo -v q src/App.vbproj
dotnet build -nologo -v q stubs/Login/Login.vbproj
pid=/tmp/theatre-fastcgi.pid
if [ -f $pid ] && kill "$(cat $pid)" 2>/dev/null; then
    while kill -0 "$(cat $pid)" 2>/dev/null; do sleep 0.2; done
fi
[ -f /tmp/theatre-nginx.pid ] && nginx -c /tmp/theatre-nginx.conf -s stop 2>/dev/null || true
nohup fastcgi-mono-server4 /applications=/:"$root" /socket=tcp:127.0.0.1:9000 > /tmp/theatre-fastcgi.log 2>&1 &
echo $! > $pid
cat > /tmp/theatre-nginx.conf <<CONF
pid /tmp/theatre-nginx.pid;
error_log /tmp/theatre-nginx.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:8080;
        listen [::1]:8080;
        root $root;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:9000;
        }
    }
}
CONF
nginx -c /tmp/theatre-nginx.conf
for i in $(seq 60); do
    curl -sf -o /dev/null http://localhost:8080/Login.aspx && echo "In-Theatre screen: http://localhost:8080/Theatre/InsideTheatreScreen.aspx" && exit 0
    sleep 1
done
echo "the site did not answer; see /tmp/theatre-fastcgi.log" >&2
exit 1
