#!/usr/bin/env bash
# Installs what this machine lacks and the browser libraries from npm, builds the site, sets up its database
# and starts it on 127.0.0.1:8080.
# "bash run.sh test" then runs the tests against it.
set -euo pipefail
cd "$(dirname "$0")"

if ! type -P fastcgi-mono-server4 nginx pg_ctlcluster mcs >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-fastcgi-server4 nginx-light postgresql mono-devel
fi

npm ci
dotnet build src/App.vbproj

cluster=$(pg_lsclusters --no-header | head -n 1)
pg_ctlcluster $(echo "$cluster" | cut -d' ' -f1,2) start 2>/dev/null || true
su postgres -c psql <<'SQL'
SELECT 'CREATE ROLE billing LOGIN PASSWORD ''billing''' WHERE NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'billing') \gexec
DROP DATABASE IF EXISTS labrefund WITH (FORCE);
CREATE DATABASE labrefund OWNER billing;
SQL
PGPASSWORD=billing psql -q -v ON_ERROR_STOP=1 -h localhost -U billing -d labrefund -f src/App_Data/schema.sql -f stubs/trunc.sql

pkill -f fastcgi-mono-server4 && while pgrep -f fastcgi-mono-server4 >/dev/null; do sleep 1; done
nginx -p "$PWD/" -c stubs/nginx.conf -s stop 2>/dev/null || true
nohup fastcgi-mono-server4 /applications=/:"$PWD/src/" /socket=tcp:127.0.0.1:9000 > /tmp/labrefund-fastcgi.log 2>&1 &
nginx -p "$PWD/" -c stubs/nginx.conf
url=http://127.0.0.1:8080/Billing/LabRefundSearch.aspx?module=LR
for i in $(seq 60); do
    curl -sf -o /dev/null "$url" && break
    [ "$i" -lt 60 ] || { cat /tmp/labrefund-fastcgi.log; exit 1; }
    sleep 2
done
echo "Lab Refund Search: $url"

if [ "${1:-}" = test ]; then
    if ! type -P chromium chromedriver >/dev/null; then
        apt-get update
        DEBIAN_FRONTEND=noninteractive apt-get install -y chromium chromium-driver
    fi
    dotnet test tests/Tests.vbproj
fi
