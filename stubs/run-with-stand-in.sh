#!/usr/bin/env bash
# Starts Sniper against the stand-in search (stubs/SearchServer) on 127.0.0.1:8080, in place of
# the real web search, and stops the stand-in when the program ends.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build src/Sniper.vbproj
dotnet build stubs/SearchServer/SearchServer.vbproj
exe=src/bin/Debug/net48/Sniper.exe
sed -i 's|<value>http[^<]*</value>|<value>http://127.0.0.1:8080/search?num=3\&amp;q=</value>|' "$exe.config"
mono stubs/SearchServer/bin/Debug/net48/SearchServer.exe http://127.0.0.1:8080/ stubs/SearchServer/site &
server=$!
trap 'kill $server' EXIT
if [ -n "${DISPLAY:-}" ]; then mono "$exe"; else xvfb-run -a mono "$exe"; fi
