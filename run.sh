#!/bin/bash
# Builds the page, starts PostgreSQL (with the role, database and schema), fastcgi-mono-server4 on src/
# and nginx in front of it on 127.0.0.1:8080, and serves the page until stopped with Ctrl+C.
# "./run.sh test" runs the tests against it instead, and stops the site after them.
set -e
cd "$(dirname "$0")"
page=http://127.0.0.1:8080/OP/Mandatoryfields.aspx

dotnet build src/App.vbproj -nologo -v q

service postgresql start
psql_admin() { runuser -u postgres -- psql -qtAc "$1"; }
[ "$(psql_admin "SELECT 1 FROM pg_roles WHERE rolname = 'mandatoryfields'")" = 1 ] ||
    psql_admin "CREATE ROLE mandatoryfields LOGIN PASSWORD 'mandatoryfields'"
[ "$(psql_admin "SELECT 1 FROM pg_database WHERE datname = 'mandatoryfields'")" = 1 ] ||
    psql_admin "CREATE DATABASE mandatoryfields OWNER mandatoryfields"
PGPASSWORD=mandatoryfields PGOPTIONS='-c client_min_messages=warning' psql -h localhost -U mandatoryfields -d mandatoryfields -q -v ON_ERROR_STOP=1 -f src/App_Data/schema.sql

fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 &
mono_pid=$!
nginx -p "$PWD/" -c "$PWD/nginx.conf"
trap exit INT TERM
trap 'kill $mono_pid; nginx -p "$PWD/" -c "$PWD/nginx.conf" -s quit' EXIT
for i in $(seq 60); do
    curl -sf -o /dev/null "$page" && break
    sleep 1
done

if [ "$1" = test ]; then
    dotnet test tests -nologo | tee src/obj/tests.log
    result=${PIPESTATUS[0]}
    sed -nE 's/.*Failed: +([0-9]+), Passed: +([0-9]+).*/\2 passed, \1 failed/p' src/obj/tests.log
    exit "$result"
else
    echo "Serving $page?Module=OP (sign in first: http://127.0.0.1:8080/SignIn.axd?UserCode=U1&ReturnUrl=/OP/Mandatoryfields.aspx%3FModule%3DOP)"
    wait $mono_pid
fi
