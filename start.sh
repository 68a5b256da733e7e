#!/usr/bin/env bash
# Builds and starts the program with its stand-ins: the web server stand-in behind http_proxy, and
# the shell stand-in (explorer.exe) on PATH and registered as the htmlfile browser.
set -e
top=$(cd "$(dirname "$0")" && pwd)
for project in src stubs/WebServer stubs/Explorer; do dotnet build -nologo -v q "$top/$project" >/dev/null; done
port=${STANDIN_PORT:-8642}
mono "$top/stubs/WebServer/bin/Debug/net48/WebServer.exe" "$port" 1.3 http://dorvinex.org/download &
server=$!
trap 'kill $server' EXIT
explorer="$top/stubs/Explorer/bin/Debug/net48"
mono "$explorer/explorer.exe" --register
# Mono starts a managed exe found on PATH by its bare name, which it then can't open: the
# explorer.exe on PATH is a script that hands on to the stand-in by its full path.
mkdir -p "$explorer/path"
printf '#!/bin/sh\nexec mono "%s/explorer.exe" "$@"\n' "$explorer" > "$explorer/path/explorer.exe"
chmod +x "$explorer/path/explorer.exe"
export PATH="$explorer/path:$PATH" http_proxy="http://127.0.0.1:$port" MONO_IOMAP=all
cd "$top/src/bin/Debug/net48"
if [ -n "${DISPLAY:-}" ]; then mono Mp3FSM.exe; else xvfb-run -a mono Mp3FSM.exe; fi
