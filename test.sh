#!/usr/bin/env bash
# Installs what the tests need (Debian's mono and Xvfb), builds the program, its tests and the
# stand-in server, starts Xvfb and two stand-in servers, and runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb
fi
dotnet build stubs/StubServer/StubServer.vbproj -c Release
dotnet build tests/QuickClipBoard.Tests.vbproj -c Release
out=tests/bin/Release/net48
server=stubs/StubServer/bin/Release/net48/StubServer.exe

# Mono keeps the registry in files: make the Run key that Windows always has. The desktop and
# Downloads folders are there on Windows too.
mkdir -p ~/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run ~/Desktop ~/Downloads

# The update package that the servers hand out; the tests point the program at 18765.
python3 -m zipfile -c "$out/update-package.zip" src/bin/Release/net48/QuickClipBoard.exe
Xvfb :87 +xinerama -screen 0 1280x1024x24 -screen 1 1024x768x24 -nolisten tcp >/dev/null 2>&1 & xvfb=$!
mono "$server" 18765 2.0.0.0 "$out/update-package.zip" & newer=$!
mono "$server" 18766 1.0.0.0 "$out/update-package.zip" & current=$!
trap 'kill $xvfb $newer $current 2>/dev/null' EXIT
sleep 2

cd "$out"
DISPLAY=:87 MONO_IOMAP=all mono xunit.console.exe QuickClipBoard.Tests.dll -noshadow -parallel none
