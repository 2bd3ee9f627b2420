#!/usr/bin/env bash
# Starts the example host, which opens FrmAlmacenBase on the MariaDB database (after ./test.sh has
# installed, loaded and built). Arguments go to the example: its first is tipoInventario.
set -euo pipefail
cd "$(dirname "$0")"
[ "$(id -u)" = 0 ] && sudo="" || sudo=sudo
$sudo mariadb-admin ping >/dev/null 2>&1 || $sudo service mariadb start
if [ -n "${DISPLAY:-}" ]; then run=(); else run=(xvfb-run -a); fi
exec "${run[@]}" mono example/bin/Debug/net48/Ejemplo.exe "$@"
