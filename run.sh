#!/usr/bin/env bash
# ./run.sh start  builds the site, starts PostgreSQL (creating and seeding the database when it is missing)
#                 and the site (fastcgi-mono-server4 behind nginx), and prints the address of the seeded visit's page
# ./run.sh stop   stops the site
# ./run.sh test   starts the site anew, then builds and runs the tests
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
RUN=$ROOT/.run
PORT=8080
FASTCGI_PORT=9000
DB=erassessment
PAGE="http://127.0.0.1:$PORT/EMR/ERAssessment.aspx?VisitNo=V0001&PT_No=P0001&DoCode=D001&Page=ERAssessment"

stop() {
    for pidfile in "$RUN"/*.pid; do
        [ -f "$pidfile" ] || continue
        pid=$(cat "$pidfile")
        kill "$pid" 2>/dev/null || true
        while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
        rm -f "$pidfile"
    done
}

database() {
    read -r version cluster _ < <(pg_lsclusters -h | head -n 1)
    pg_ctlcluster "$version" "$cluster" start > /dev/null 2>&1 || true
    local psql=(runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtA)
    if [ -z "$("${psql[@]}" -c "SELECT 1 FROM pg_database WHERE datname = '$DB'")" ]; then
        "${psql[@]}" -c "DO \$\$ BEGIN IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = '$DB') THEN CREATE ROLE $DB LOGIN PASSWORD '$DB'; END IF; END \$\$"
        "${psql[@]}" -c "CREATE DATABASE $DB OWNER $DB"
        PGPASSWORD=$DB psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U $DB -d $DB -f "$ROOT/src/App_Data/ERAssessment.sql"
    fi
}

start() {
    dotnet build "$ROOT/src/App.vbproj" -nologo -v q
    database
    stop
    mkdir -p "$RUN"
    cat > "$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT/src;
        # as in ASP.NET, the site's data and binaries are not served
        location ~* ^/(App_Data|bin|obj)/ { return 404; }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:$FASTCGI_PORT > "$RUN/fastcgi.log" 2>&1 &
    echo $! > "$RUN/fastcgi.pid"
    nginx -c "$RUN/nginx.conf" -p "$RUN"
    for _ in $(seq 60); do
        curl -sf -o /dev/null "http://127.0.0.1:$PORT/Login.aspx" && break
        sleep 1
    done
    echo "The site is up. Sign in with any user code, then the seeded visit's page opens:"
    echo "$PAGE"
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        start
        dotnet build "$ROOT/tests/Tests.vbproj" -nologo -v q
        mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" "$ROOT/tests/bin/Tests.dll" -parallel none -noshadow
        ;;
    *) echo "usage: $0 start|stop|test" >&2; exit 2 ;;
esac
