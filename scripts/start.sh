#!/bin/bash
# Starts the module: installs what is missing, starts PostgreSQL, builds, starts the web host.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
"$root/scripts/install.sh"
"$root/scripts/db.sh"
dotnet build "$root/src/CyvaTec.vbproj" -nologo -v q
"$root/scripts/host.sh"
echo "Admin page (MenuDestaques): http://127.0.0.1:8080/Destaques.wgx"
echo "Login page (footer):        http://127.0.0.1:8080/Login.wgx"
