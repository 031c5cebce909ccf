#!/usr/bin/env bash
# Builds and starts QuickClipBoard under Mono on the current DISPLAY, with the stand-ins in
# place: the hotkey library and the shell object (built with the program), and the stand-in
# server for the URL shortener and the update server on 127.0.0.1:$QCB_PORT (default 8765),
# which announces $LATEST_VERSION (default 1.0.0.0, the program's own) as the newest version.
set -euo pipefail
cd "$(dirname "$0")"
port=${QCB_PORT:-8765}
dotnet build stubs/StubServer/StubServer.vbproj -c Release >/dev/null
dotnet build src/QuickClipBoard.vbproj -c Release >/dev/null
out=src/bin/Release/net48

# Point the program's server settings at the stand-in server.
sed -i -E "s#<value>https?://[^<]*</value>#<value>http://127.0.0.1:$port</value>#" "$out/QuickClipBoard.exe.config"
# Mono keeps the registry in files: make the Run key that Windows always has. The desktop and
# Downloads folders are there on Windows too.
mkdir -p ~/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run ~/Desktop ~/Downloads

python3 -m zipfile -c "$out/update-package.zip" "$out/QuickClipBoard.exe"
mono stubs/StubServer/bin/Release/net48/StubServer.exe "$port" "${LATEST_VERSION:-1.0.0.0}" "$out/update-package.zip" & server=$!
trap 'kill $server 2>/dev/null' EXIT
sleep 1
MONO_IOMAP=all mono "$out/QuickClipBoard.exe"
