#!/usr/bin/env bash
# Builds and starts QUATELIX on the current display ($DISPLAY) with its stand-ins: the sponsor
# site (stubs/sponsors) on 127.0.0.1, reached through http_proxy, and stubs/bin (browser and
# character map) on PATH. With SPONSORS=off the site is not started and the menu goes offline.
set -e
cd "$(dirname "$0")"
port=${SPONSOR_PORT:-8642}
dotnet build src -nologo -v q
if [ "${SPONSORS:-on}" != off ]; then
  dotnet build stubs/sponsors -nologo -v q
  dotnet stubs/sponsors/bin/Debug/*/sponsors.dll "$port" stubs/sponsors/site &
  site=$!
  trap 'kill $site' EXIT
  sleep 1
fi
PATH="$PWD/stubs/bin:$PATH" http_proxy="http://127.0.0.1:$port" \
  mono src/bin/Debug/net48/QUATELIX.exe
