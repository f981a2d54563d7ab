#!/usr/bin/env bash
# Starts the program: PostgreSQL with the schema and the sample data, the site under
# fastcgi-mono-server4 behind nginx on 127.0.0.1, and prints the sign-in address.
set -euo pipefail
cd "$(dirname "$0")"
top=$PWD
port=${PORT:-8080}
fastcgi=${FASTCGI_PORT:-9000}
run=$top/.run
mkdir -p "$run"

[ -d node_modules ] || npm install --no-audit --no-fund
dotnet build src/App.vbproj -nologo -v q

pg_ctlcluster 15 main start 2>/dev/null || true
until pg_isready -q -h 127.0.0.1; do sleep 1; done
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='stockadj'\"" | grep -q 1 ||
    su postgres -c "psql -qc \"CREATE ROLE stockadj LOGIN PASSWORD 'stockadj'\""
su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname='stockadj'\"" | grep -q 1 ||
    su postgres -c "createdb -O stockadj stockadj"
export PGPASSWORD=stockadj
psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U stockadj stockadj -f src/Database/schema.sql -f stubs/sample-data.sql

[ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
pkill -f "fastcgi-mono-server4.exe.*tcp:127.0.0.1:$fastcgi" 2>/dev/null || true
sleep 1
nohup fastcgi-mono-server4 /applications=/:"$top/src" /socket=tcp:127.0.0.1:$fastcgi > "$run/fastcgi.log" 2>&1 &
sed -e "s|@RUN@|$run|g; s|@SITE@|$top/src|g; s|@PORT@|$port|g; s|@FASTCGI@|$fastcgi|g" build/nginx.conf > "$run/nginx.conf"
nginx -c "$run/nginx.conf"
for try in $(seq 60); do
    curl -sf -o /dev/null "http://127.0.0.1:$port/SignIn.aspx" && break
    [ "$try" = 60 ] && { cat "$run/fastcgi.log"; exit 1; }
    sleep 1
done
echo "Stock Adjustment: http://127.0.0.1:$port/SignIn.aspx (then /Indent/StockAdjustment.aspx)"
