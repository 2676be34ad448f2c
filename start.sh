#!/usr/bin/env bash
# Builds and starts textForge under Mono, under Xvfb where there is no display, with the stand-ins
# of stubs/: the browser stand-in (xdg-open) on PATH, and the update server stand-in on 127.0.0.1,
# which the vendor's address reaches through http_proxy.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build 003_TextForgeMain/src/TextForgeMain.vbproj -v quiet -nologo
port="${UPDATE_SERVER_PORT:-8765}"
python3 stubs/update-server/server.py --port "$port" &
trap 'kill $!' EXIT
export PATH="$PWD/stubs:$PATH" http_proxy="http://127.0.0.1:$port"
cd 003_TextForgeMain/src/bin/Debug/net48
if [ -n "${DISPLAY:-}" ]; then mono textForge.exe; else xvfb-run -a mono textForge.exe; fi
