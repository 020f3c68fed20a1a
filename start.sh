#!/bin/bash
# Builds the site, starts PostgreSQL (port 5433), fastcgi-mono-server4 and nginx, and prints the page's address.
set -e
cd "$(dirname "$0")"
root=$PWD
dotnet build src/App.vbproj
dotnet build stubs/Login.vbproj
mkdir -p run

pgbin=$(ls -d /usr/lib/postgresql/*/bin | tail -n 1)
pgdata=/var/lib/postgresql/refund-site
if [ ! -d "$pgdata" ]; then
    runuser -u postgres -- "$pgbin/initdb" -D "$pgdata" -U postgres --auth=trust
fi
if ! runuser -u postgres -- "$pgbin/pg_ctl" -D "$pgdata" status >/dev/null; then
    runuser -u postgres -- "$pgbin/pg_ctl" -D "$pgdata" -l "$pgdata/server.log" -w start \
        -o "-p 5433 -k /tmp -c listen_addresses=localhost"
fi
if [ -z "$(psql -h localhost -p 5433 -U postgres -tAc "SELECT 1 FROM pg_database WHERE datname = 'refund'")" ]; then
    psql -h localhost -p 5433 -U postgres -c "CREATE DATABASE refund"
    psql -h localhost -p 5433 -U postgres -d refund -v ON_ERROR_STOP=1 -f src/App_Data/schema.sql
fi

[ -f run/mono.pid ] && kill "$(cat run/mono.pid)" 2>/dev/null && sleep 1
nohup fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9000 \
    > run/mono.log 2>&1 &
echo $! > run/mono.pid
[ -f run/nginx.pid ] && nginx -p "$root/run/" -c "$root/nginx.conf" -s stop 2>/dev/null && sleep 1
nginx -p "$root/run/" -c "$root/nginx.conf"
for i in $(seq 60); do
    curl -s -o /dev/null http://localhost:8080/Login.aspx && break
    sleep 1
done
echo "The refund search page: http://localhost:8080/OP/RefundSearch.aspx?Module=OP"
