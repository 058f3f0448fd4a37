#!/usr/bin/env bash
# Builds the page and starts it on loopback: MariaDB from the project's own data folder (.data/),
# fastcgi-mono-server4 for src/, and nginx in front of it. Prints the page's address.
# Run again to restart; `./start.sh stop` stops all three.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
data=$root/.data
site_port=8080
fastcgi_port=9000
db_port=3307
socket=$data/mysql.sock
page=http://127.0.0.1:$site_port/PAssessment/DoctorAssessment.aspx

stop() {
    for name in nginx mono mariadb; do
        if [ -f "$data/$name.pid" ]; then
            pid=$(cat "$data/$name.pid")
            kill "$pid" 2>/dev/null || true
            while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
            rm -f "$data/$name.pid"
        fi
    done
}

wait_for() {
    for _ in $(seq 60); do
        if "$@" >/dev/null 2>&1; then return 0; fi
        sleep 1
    done
    echo "gave up waiting for: $*" >&2
    return 1
}

stop
[ "${1:-}" = stop ] && exit 0
mkdir -p "$data"

dotnet build "$root/src/App.vbproj" -nologo -v quiet

if [ ! -d "$data/mysql" ]; then
    mariadb-install-db --user=root --datadir="$data/mysql" > "$data/mariadb-install.log"
fi
mariadbd --user=root --datadir="$data/mysql" --socket="$socket" --port=$db_port --bind-address=127.0.0.1 \
    --skip-name-resolve --pid-file="$data/mariadb.pid" --log-error="$data/mariadb.log" > /dev/null 2>&1 &
wait_for mariadb --socket="$socket" -e 'SELECT 1'
if ! mariadb --socket="$socket" -e 'USE cas' 2>/dev/null; then
    mariadb --socket="$socket" -e "CREATE DATABASE cas; CREATE USER IF NOT EXISTS 'cas'@'127.0.0.1' IDENTIFIED BY 'cas'; GRANT ALL ON cas.* TO 'cas'@'127.0.0.1';"
    mariadb --socket="$socket" cas < "$root/src/App_Data/schema.sql"
fi

nohup fastcgi-mono-server4 /applications=/:"$root/src/" /socket=tcp:127.0.0.1:$fastcgi_port > "$data/mono.log" 2>&1 &
echo $! > "$data/mono.pid"

cat > "$data/nginx.conf" <<CONF
user root;
pid $data/nginx.pid;
error_log $data/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$site_port;
        root $root/src;
        location / {
            fastcgi_pass 127.0.0.1:$fastcgi_port;
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
nginx -c "$data/nginx.conf"

wait_for curl -fs -o /dev/null "$page"
echo "The page: $page"
