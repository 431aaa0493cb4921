#!/usr/bin/env bash
# Starts the site on 127.0.0.1: installs what is missing, builds, starts PostgreSQL, creates the
# database from the schema with the sample data, then serves src/ through Mono's FastCGI server
# behind nginx and prints the page's address.
#   ./start.sh          start (or restart) the site
#   ./start.sh stop     stop the FastCGI server and nginx
# PORT (default 8080) and FCGI_PORT (default 9000) choose the ports.
set -euo pipefail
cd "$(dirname "$0")"
top=$PWD
run=$top/.run
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
page=http://127.0.0.1:$PORT/MRD/MRDPatientAnalysisEntry.aspx
export MONO_IOMAP=all

stop() {
    [ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
    [ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
    rm -f "$run/nginx.pid" "$run/fastcgi.pid"
    sleep 1
}

if [ "${1:-}" = stop ]; then stop; exit 0; fi

# Debian packages and the npm client (the .NET SDK is on the machine).
missing=()
command -v mono >/dev/null || missing+=(mono-complete)
command -v fastcgi-mono-server4 >/dev/null || missing+=(mono-fastcgi-server4)
command -v nginx >/dev/null || missing+=(nginx-light)
command -v pg_ctlcluster >/dev/null || missing+=(postgresql)
command -v npm >/dev/null || missing+=(npm)
command -v curl >/dev/null || missing+=(curl)
if [ ${#missing[@]} -gt 0 ]; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${missing[@]}"
fi

# The build restores NuGet packages and copies the npm packages' files into src/.
dotnet build src/App.vbproj -nologo -v:q

# PostgreSQL: the first cluster, then the database from the schema and the sample data.
read -r pgver pgname _ < <(pg_lsclusters -h | head -n 1)
pg_ctlcluster "$pgver" "$pgname" start 2>/dev/null || true
runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 <<'SQL'
DROP DATABASE IF EXISTS mrd WITH (FORCE);
DROP ROLE IF EXISTS mrd;
CREATE ROLE mrd LOGIN PASSWORD 'mrd';
CREATE DATABASE mrd OWNER mrd;
SQL
PGPASSWORD=mrd psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U mrd -d mrd -f src/App_Data/schema.sql -f stubs/sample-data.sql

# The host: Mono's FastCGI server behind nginx.
stop
mkdir -p "$run"
sed "s|@SRC@|$top/src|g" stubs/mrd.webapp > "$run/mrd.webapp"
sed -e "s|@SRC@|$top/src|g" -e "s|@RUN@|$run|g" -e "s|@PORT@|$PORT|g" -e "s|@FCGI_PORT@|$FCGI_PORT|g" \
    stubs/nginx.conf > "$run/nginx.conf"
setsid fastcgi-mono-server4 /appconfigfile="$run/mrd.webapp" /socket=tcp:127.0.0.1:"$FCGI_PORT" \
    > "$run/fastcgi.log" 2>&1 < /dev/null &
echo $! > "$run/fastcgi.pid"
nginx -c "$run/nginx.conf" -p "$run"

for _ in $(seq 60); do
    if curl -sf -o /dev/null "$page"; then echo "The page: $page"; exit 0; fi
    sleep 1
done
echo "start.sh: the page did not answer; see $run/fastcgi.log" >&2
exit 1
