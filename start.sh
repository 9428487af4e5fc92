#!/usr/bin/env bash
# Builds the page and starts all it needs on this machine: a PostgreSQL cluster in .run/ (made and
# loaded with src/App_Data/*.sql on its first start), fastcgi-mono-server4 behind nginx on
# 127.0.0.1, and the FTP stand-in (stubs/ftp) whose files nginx serves at /Images/. Prints the
# page's address. ./stop.sh stops them.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
run="$root/.run"
pg=/usr/lib/postgresql/15/bin
web_port=${WEB_PORT:-8080}
mkdir -p "$run"

dotnet build "$root/src/App.vbproj" -nologo -v q

# PostgreSQL, port 5433, as the postgres user
if [ ! -d "$run/pgdata" ]; then
    install -d -o postgres "$run/pgdata"
    runuser -u postgres -- "$pg/initdb" -D "$run/pgdata" -A trust -U postgres >"$run/initdb.log"
    fresh=1
fi
runuser -u postgres -- "$pg/pg_ctl" -D "$run/pgdata" -l "$run/pgdata/server.log" -w \
    -o "-p 5433 -k /tmp -c listen_addresses=127.0.0.1" start >/dev/null
if [ "${fresh:-0}" = 1 ]; then
    psql -q -h 127.0.0.1 -p 5433 -U postgres -c "CREATE DATABASE quality"
    for f in schema seed; do
        psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p 5433 -U postgres -d quality -f "$root/src/App_Data/$f.sql"
    done
fi

# The hospital's FTP image server (stand-in), user and password as in the seeded settings
mkdir -p "$run/ftp"
setsid /usr/bin/python3 "$root/stubs/ftp/ftpserver.py" "$run/ftp" 2121 quality quality >"$run/ftp.log" 2>&1 < /dev/null &
echo $! >"$run/ftp.pid"

# The page on Mono's ASP.NET through FastCGI
setsid fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:9001 \
    >"$run/fastcgi.log" 2>&1 < /dev/null &
echo $! >"$run/fastcgi.pid"

cat >"$run/nginx.conf" <<CONF
daemon on;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    access_log off;
    client_max_body_size 8m;
    client_body_temp_path $run/nginx-body;
    fastcgi_temp_path $run/nginx-fastcgi;
    include /etc/nginx/mime.types;
    server {
        listen 127.0.0.1:$web_port;
        root $root/src;
        location /Images/ {
            alias $run/ftp/;
        }
        location / {
            fastcgi_pass 127.0.0.1:9001;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
nginx -c "$run/nginx.conf"

url="http://127.0.0.1:$web_port/NS/IncidentEntry.aspx"
for i in $(seq 1 60); do
    code=$(curl -s -o /dev/null -w '%{http_code}' "$url" || true)
    [ "$code" != "000" ] && [ "$code" != "502" ] && break
    sleep 1
done
echo "$url"
