#!/usr/bin/env bash
# Installs what the machine lacks, builds, and starts PostgreSQL, the Mono FastCGI server and nginx
# on 127.0.0.1 with the ports of settings.sh. Sourced by start.sh and scripts/test.sh.
set -euo pipefail
cd "$(dirname "${BASH_SOURCE[0]}")/.."
source ./settings.sh
export MONO_IOMAP=all no_proxy=127.0.0.1,localhost

install_packages() {
    local missing=()
    command -v mono >/dev/null || missing+=(mono-devel)
    command -v fastcgi-mono-server4 >/dev/null || missing+=(mono-fastcgi-server4)
    command -v nginx >/dev/null || missing+=(nginx)
    [ -x /usr/lib/postgresql/15/bin/initdb ] || missing+=(postgresql)
    command -v npm >/dev/null || missing+=(npm)
    if [ ${#missing[@]} -gt 0 ]; then
        apt-get update -q
        DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${missing[@]}"
    fi
}

build() {
    dotnet build src/App.vbproj -c Release -nologo -v q
    rm -rf "$STATE/www"
    mkdir -p "$STATE/www/bin"
    cp -r web/. "$STATE/www/"
    cp src/bin/Release/*.dll "$STATE/www/bin/"
    sed -i "s|@PG_PORT@|$PG_PORT|; s|@STATE@|$STATE|" "$STATE/www/web.config"
    scripts/assets.sh "$STATE/www"
}

start_db() {
    local bin=/usr/lib/postgresql/15/bin fresh=
    install -d -o postgres -g postgres "$STATE/pgrun"
    if [ ! -f "$STATE/pgdata/PG_VERSION" ]; then
        install -d -o postgres -g postgres -m 700 "$STATE/pgdata"
        runuser -u postgres -- $bin/initdb -D "$STATE/pgdata" -U postgres --auth-local=trust --auth-host=scram-sha-256 -E UTF8 --locale=C.UTF-8 >/dev/null
        fresh=1
    fi
    runuser -u postgres -- $bin/pg_ctl -D "$STATE/pgdata" -l "$STATE/pgrun/pg.log" -w -o "-p $PG_PORT -k $STATE/pgrun -c listen_addresses=127.0.0.1" start >/dev/null
    if [ -n "$fresh" ]; then
        local psql="psql -q -v ON_ERROR_STOP=1 -h $STATE/pgrun -p $PG_PORT -U postgres"
        $psql -c "CREATE ROLE pharmacy LOGIN PASSWORD 'pharmacy'" -c "CREATE DATABASE pharmacy OWNER pharmacy"
        $psql -d pharmacy -U pharmacy -f db/schema.sql -f db/data.sql
    fi
}

start_web() {
    cat > "$STATE/nginx.conf" <<CONF
worker_processes 1;
pid $STATE/nginx.pid;
error_log $STATE/nginx-error.log;
events { worker_connections 64; }
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $STATE/nginx-tmp;
    fastcgi_temp_path $STATE/nginx-tmp;
    server {
        listen 127.0.0.1:$WEB_PORT;
        root $STATE/www;
        location / {
            try_files \$uri @mono;
        }
        location @mono {
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
        }
    }
}
CONF
    mkdir -p "$STATE/nginx-tmp"
    setsid fastcgi-mono-server4 /applications=/:"$STATE/www/" /socket=tcp:127.0.0.1:$FCGI_PORT >"$STATE/mono.log" 2>&1 < /dev/null &
    echo $! > "$STATE/mono.pid"
    nginx -c "$STATE/nginx.conf" -p "$STATE"
    # The first request compiles nothing but loads the application; wait until it answers.
    for _ in $(seq 1 60); do
        curl -sf -o /dev/null "http://127.0.0.1:$WEB_PORT/Login.aspx" && return 0
        sleep 1
    done
    echo "the web server did not answer on port $WEB_PORT" >&2
    return 1
}

stop_all() {
    [ ! -f "$STATE/nginx.pid" ] || nginx -c "$STATE/nginx.conf" -p "$STATE" -s stop 2>/dev/null || true
    [ ! -f "$STATE/mono.pid" ] || kill "$(cat "$STATE/mono.pid")" 2>/dev/null || true
    [ ! -f "$STATE/pgdata/PG_VERSION" ] || runuser -u postgres -- /usr/lib/postgresql/15/bin/pg_ctl -D "$STATE/pgdata" -m fast stop >/dev/null 2>&1 || true
    rm -f "$STATE/nginx.pid" "$STATE/mono.pid"
}
