#!/usr/bin/env bash
# Installs what is missing, starts MariaDB, loads src/Almacenes.sql afresh, builds everything and runs the tests.
set -euo pipefail
cd "$(dirname "$0")"
[ "$(id -u)" = 0 ] && sudo="" || sudo=sudo
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v xvfb-run >/dev/null || need+=(xvfb xauth)
[ -x /usr/sbin/mariadbd ] || need+=(mariadb-server)
if [ ${#need[@]} -gt 0 ]; then
  $sudo apt-get update -qq
  $sudo env DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
$sudo mariadb-admin ping >/dev/null 2>&1 || $sudo service mariadb start
$sudo mariadb < src/Almacenes.sql
dotnet build Almacenes.slnx
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
  tests/bin/Debug/net48/Almacenes.Tests.dll --noresult
