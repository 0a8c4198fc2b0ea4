#!/usr/bin/env bash
# Installs what the application and its tests need (Debian packages, npm, NuGet), starts the application
# with start.sh and runs the tests against it. The tests empty the database's tables.
set -euo pipefail
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive
apt-get update -q
apt-get install -y -q mono-fastcgi-server4 nginx-light mariadb-server chromium chromium-driver curl
npm ci
./start.sh
dotnet test tests/Tests.vbproj
