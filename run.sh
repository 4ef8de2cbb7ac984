#!/bin/bash
# The site's commands: build, start [PORT], test.
set -e
cd "$(dirname "$0")"

build() {
    dotnet build src/App.vbproj -nologo -v q
}

free_port() {
    python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])'
}

# Starts fastcgi-mono-server4 and nginx in the background, serving src/ on 127.0.0.1:$1.
start_site() {
    RUN=$(mktemp -d)
    chmod 755 "$RUN" && mkdir -m 777 "$RUN/tmp"
    local fcgi_port
    fcgi_port=$(free_port)
    sed -e "s|@RUN@|$RUN|g" -e "s|@PORT@|$1|g" -e "s|@FCGI_PORT@|$fcgi_port|g" -e "s|@ROOT@|$PWD/src|g" \
        host/nginx.conf > "$RUN/nginx.conf"
    fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:"$fcgi_port" > "$RUN/fastcgi.log" 2>&1 &
    FCGI_PID=$!
    nginx -c "$RUN/nginx.conf" -p "$RUN" &
    NGINX_PID=$!
    trap stop_site EXIT
    URL="http://127.0.0.1:$1/ChequeBookRequest.aspx"
}

stop_site() {
    kill "$NGINX_PID" "$FCGI_PID" 2> /dev/null || true
    wait 2> /dev/null || true
}

case "$1" in
    build) build ;;
    start)
        build
        start_site "${2:-${PORT:-8080}}"
        echo "The site is at $URL (Ctrl-C stops it)"
        wait
        ;;
    test)
        build
        dotnet build tests/Tests.vbproj -nologo -v q
        start_site "$(free_port)"
        # The first request compiles the master page: wait for the page to answer.
        for _ in $(seq 60); do
            curl -sf -o /dev/null "$URL" && break
            sleep 1
        done
        SITE_URL="$URL" mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Tests.dll
        ;;
    *) echo "usage: bash run.sh build|start [PORT]|test" >&2; exit 2 ;;
esac
