#!/usr/bin/env bash
# Builds the site and serves it on http://127.0.0.1:$PORT/ (8080 unless PORT is set): Mono's
# fastcgi-mono-server4 behind nginx, beside the SQL Server stand-in on 127.0.0.1:14330 (web.config).
# Runtime files (database, logs, nginx's) go to $RUN_DIR (/tmp/upgradehanode unless set; a lower-case path,
# since the page lower-cases the install paths). The database is made from src/App_Data/schema.sql when
# it is absent. Runs until stopped (Ctrl-C or SIGTERM), then stops all it started.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
RUN_DIR=${RUN_DIR:-/tmp/upgradehanode}
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}

dotnet build src/App.vbproj --nologo -v q
dotnet build stubs/SignIn/SignIn.vbproj --nologo -v q
dotnet build stubs/SqlServer/SqlServer.vbproj --nologo -v q

mkdir -p "$RUN_DIR"
[ -f "$RUN_DIR/app.db" ] || sqlite3 "$RUN_DIR/app.db" < src/App_Data/schema.sql
# The site is served from a lower-case path
ln -sfn "$ROOT/src" "$RUN_DIR/site"

cleanup() { kill $(jobs -p) 2>/dev/null || true; }
trap cleanup EXIT
trap 'exit 143' INT TERM

mono stubs/SqlServer/bin/SqlServer.exe "$RUN_DIR/app.db" 14330 > "$RUN_DIR/sqlserver.log" 2>&1 &

# The site's pwsh (the dotnet tool in .tools) loads the HA node's host stand-in, stubs/powershell/profile.ps1
PATH="$ROOT/.tools:$PATH" XDG_CONFIG_HOME="$ROOT/stubs" \
    fastcgi-mono-server4 /socket=tcp:127.0.0.1:$FASTCGI_PORT /applications=/:"$RUN_DIR/site/" > "$RUN_DIR/fastcgi.log" 2>&1 &

cat > "$RUN_DIR/nginx.conf" <<CONF
daemon off;
pid $RUN_DIR/nginx.pid;
error_log $RUN_DIR/nginx-error.log;
events {}
http {
    access_log off;
    client_body_temp_path $RUN_DIR/nginx-body;
    fastcgi_temp_path $RUN_DIR/nginx-fastcgi;
    proxy_temp_path $RUN_DIR/nginx-proxy;
    uwsgi_temp_path $RUN_DIR/nginx-uwsgi;
    scgi_temp_path $RUN_DIR/nginx-scgi;
    fastcgi_read_timeout 3600;
    charset utf-8;
    server {
        listen 127.0.0.1:$PORT;
        root $RUN_DIR/site;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
nginx -e "$RUN_DIR/nginx-error.log" -c "$RUN_DIR/nginx.conf" &

echo "Serving http://127.0.0.1:$PORT/admin/highavailability/upgradehanode.aspx?HANodeID=1 (sign in at /signin.aspx)"
wait
