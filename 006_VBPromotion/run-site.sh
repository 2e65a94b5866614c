#!/bin/bash
# Lays out the VBPromotion site and serves it with fastcgi-mono-server4 behind nginx, both on
# 127.0.0.1.   Usage: run-site.sh [start|stop]
#   VBP_PORT       nginx port (default 8080); the FastCGI backend listens on VBP_FCGI_PORT
#                  (default VBP_PORT+1000)
#   VBP_SITE_DIR   folder the site is laid out in (default /tmp/vbpromotion); logs, pid files
#                  and nginx.conf go to the folder beside it named <site>.run
#   VBP_DLL        the built VBPromotion.dll (default: newest src/bin/*/net48 build, built if none)
set -e
HERE="$(cd "$(dirname "$0")" && pwd)"
SITE="${VBP_SITE_DIR:-/tmp/vbpromotion}"
RUN="${SITE%/}.run"
PORT="${VBP_PORT:-8080}"
FCGI_PORT="${VBP_FCGI_PORT:-$((PORT + 1000))}"

stop() {
    for p in nginx fastcgi; do
        if [ -f "$RUN/$p.pid" ]; then
            pid="$(cat "$RUN/$p.pid")"
            kill "$pid" 2>/dev/null || true
            for i in $(seq 1 50); do kill -0 "$pid" 2>/dev/null || break; sleep 0.1; done
            rm -f "$RUN/$p.pid"
        fi
    done
}

if [ "${1:-start}" = stop ]; then stop; exit 0; fi
stop

DLL="${VBP_DLL:-$(ls -t "$HERE"/src/bin/*/net48/VBPromotion.dll 2>/dev/null | head -1)}"
if [ -z "$DLL" ]; then
    dotnet build "$HERE/src/VBPromotion.vbproj" >&2
    DLL="$(ls -t "$HERE"/src/bin/*/net48/VBPromotion.dll | head -1)"
fi

# Lay out the site: markup, web.config, Data, Content, CD, images and bin/VBPromotion.dll.
if [ -d "$SITE" ] && [ ! -f "$SITE/web.config" ] && [ -n "$(ls -A "$SITE")" ]; then
    echo "$SITE is not empty and holds no laid-out site; choose another VBP_SITE_DIR" >&2; exit 1
fi
rm -rf "$SITE"
mkdir -p "$SITE/bin" "$RUN"
cp -r "$HERE/site/." "$SITE/"
cp "$DLL" "$SITE/bin/"
sed -i "s#key=\"AllCD\" value=\"[^\"]*\"#key=\"AllCD\" value=\"$SITE/CD\"#" "$SITE/web.config"

cat > "$RUN/nginx.conf" <<CONF
worker_processes 1;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events { worker_connections 64; }
http {
    access_log $RUN/nginx-access.log;
    client_body_temp_path $RUN/nginx-body;
    fastcgi_temp_path $RUN/nginx-fastcgi;
    proxy_temp_path $RUN/nginx-proxy;
    uwsgi_temp_path $RUN/nginx-uwsgi;
    scgi_temp_path $RUN/nginx-scgi;
    server {
        listen 127.0.0.1:$PORT;
        root $SITE;
        location / {
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF

# Backslash paths in the code (CD\Application) resolve through Mono's IO portability layer.
MONO_IOMAP=all nohup fastcgi-mono-server4 /socket=tcp:127.0.0.1:$FCGI_PORT /applications=/:"$SITE" \
    /printlog=false < /dev/null > "$RUN/fastcgi.log" 2>&1 &
echo $! > "$RUN/fastcgi.pid"
nginx -c "$RUN/nginx.conf" -p "$RUN" < /dev/null > "$RUN/nginx.out" 2>&1

for i in $(seq 1 150); do
    if curl -sf -o /dev/null "http://127.0.0.1:$PORT/ReadMe.aspx" 2>/dev/null; then break; fi
    sleep 0.2
done
echo "VBPromotion is served at http://127.0.0.1:$PORT/"
