#!/usr/bin/env bash
# Builds and starts the application on 127.0.0.1; `./start.sh stop` stops it.
source "$(dirname "$0")/scripts/host.sh"
stop_all
[ "${1:-}" = stop ] && exit 0
install_packages
build
start_db
start_web
echo "Open http://127.0.0.1:$WEB_PORT/PharmacyStore/StoreToStoreItemIssue.aspx"
