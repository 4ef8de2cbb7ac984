#!/bin/bash
# The site's commands: build, start [PORT], test.
set -e
cd "$(dirname "$0")"

build() {
    dotnet build src/App.vbproj -nologo -v q
}

case "$1" in
    build|test) build ;;
    *) echo "usage: bash run.sh build|start [PORT]|test" >&2; exit 2 ;;
esac
