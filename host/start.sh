#!/usr/bin/env bash
# Starts the eRx linking site: Debian's mono-fastcgi-server4 behind nginx, both on 127.0.0.1.
# Settings: SITE_ROOT (the site's folder; unset, src/ of this checkout, built first), HTTP_PORT (8080), FCGI_PORT (9000),
# RUN_DIR (nginx's own files, .run/ of this checkout). A site without App_Data/pharmacy.db gets one made from
# src/Domain/Schema.sql and the stand-in eRx of stubs/sample-erx.sql.
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
if [ -z "${SITE_ROOT:-}" ]; then
    dotnet build "$top/src/App.vbproj" -nologo -clp:ErrorsOnly
    dotnet build "$top/stubs/Stubs.vbproj" -nologo -clp:ErrorsOnly
fi
SITE_ROOT=$(cd "${SITE_ROOT:-$top/src}" && pwd)
HTTP_PORT=${HTTP_PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
RUN_DIR=${RUN_DIR:-$top/.run}

if [ ! -f "$SITE_ROOT/App_Data/pharmacy.db" ]; then
    mkdir -p "$SITE_ROOT/App_Data"
    cat "$top/src/Domain/Schema.sql" "$top/stubs/sample-erx.sql" | sqlite3 "$SITE_ROOT/App_Data/pharmacy.db"
fi

mkdir -p "$RUN_DIR/tmp"
sed -e "s#@HTTP_PORT@#$HTTP_PORT#" -e "s#@FCGI_PORT@#$FCGI_PORT#" -e "s#@SITE_ROOT@#$SITE_ROOT#" \
    "$top/host/nginx.conf" > "$RUN_DIR/nginx.conf"

export MONO_IOMAP=all
fastcgi-mono-server4 /applications=/:"$SITE_ROOT" /socket=tcp:127.0.0.1:"$FCGI_PORT" /printlog=False &
fcgi=$!
trap 'kill $fcgi 2>/dev/null' EXIT
echo "eRx linking site: http://127.0.0.1:$HTTP_PORT/Login.aspx"
nginx -p "$RUN_DIR" -c "$RUN_DIR/nginx.conf" -g 'daemon off;'
