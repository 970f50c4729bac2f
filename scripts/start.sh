#!/usr/bin/env bash
# Starts the program: PostgreSQL (with the cas role and database, schema and seed loaded on first start), the
# page's build when it is missing, mono-fastcgi-server4 and nginx in front of it, on 127.0.0.1; prints the URL.
# Ports: WEB_PORT (default 8080) and FASTCGI_PORT (default 9000). Stop with scripts/stop.sh.
# --fresh drops the database first, so that the schema and seed are loaded anew.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
run=$root/.run
WEB_PORT=${WEB_PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
mkdir -p "$run/tmp"

"$root/scripts/stop.sh"
pg_ctlcluster 15 main start 2>/dev/null || pg_ctlcluster 15 main status >/dev/null
psql_admin() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -q "$@"; }
[ "${1:-}" != "--fresh" ] || psql_admin -c "DROP DATABASE IF EXISTS cas WITH (FORCE)"
if [ -z "$(psql_admin -tAc "SELECT 1 FROM pg_database WHERE datname = 'cas'")" ]; then
    psql_admin -c "DO \$\$ BEGIN IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'cas') THEN CREATE ROLE cas LOGIN PASSWORD 'cas'; END IF; END \$\$"
    psql_admin -c "CREATE DATABASE cas OWNER cas"
    PGPASSWORD=cas psql -h 127.0.0.1 -U cas -d cas -v ON_ERROR_STOP=1 -q -f "$root/db/schema.sql" -f "$root/stubs/seed.sql"
fi

[ -f "$root/src/bin/App.dll" ] || dotnet build "$root/src/App.vbproj" -nologo -v q
[ -d "$root/src/node_modules/jquery-ui" ] || (cd "$root/src" && npm ci --no-audit --no-fund)

nohup fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
theme=$root/src/node_modules/jquery-ui/dist/themes/cupertino
cat > "$run/nginx.conf" <<CONF
user $(id -un) $(id -gn);
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $run/tmp;
    fastcgi_temp_path $run/tmp;
    proxy_temp_path $run/tmp;
    uwsgi_temp_path $run/tmp;
    scgi_temp_path $run/tmp;
    server {
        listen 127.0.0.1:$WEB_PORT;
        root $root/src;
        location = /jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css { alias $theme/jquery-ui.min.css; }
        location /jqueryui/css/cupertino/images/ { alias $theme/images/; }
        location /node_modules/ { }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
nginx -c "$run/nginx.conf"
for _ in $(seq 60); do
    curl -sf -o /dev/null "http://127.0.0.1:$WEB_PORT/Login.aspx" && break
    sleep 1
done
echo "Cash Collection: open http://127.0.0.1:$WEB_PORT/Login.aspx"
