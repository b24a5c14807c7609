#!/usr/bin/env bash
# Builds and starts Manny3 from its output folder under Mono, with the board stand-in
# (stubs/BoardServer) in the background, reached through http_proxy; stops it when Manny3 exits.
cd "$(dirname "$0")"
dotnet build src/Manny3.vbproj --nologo -v q || exit 1
dotnet build stubs/BoardServer/BoardServer.vbproj --nologo -v q || exit 1
port=${BOARD_PORT:-18080}
mono stubs/BoardServer/bin/Debug/net48/BoardServer.exe "$port" stubs/BoardServer/data &
server=$!
trap 'kill $server' EXIT
until grep -q "0100007F:$(printf %04X "$port") 00000000:0000 0A" /proc/net/tcp; do sleep 0.2; done
cd src/bin/Debug/net48 && MONO_IOMAP=all http_proxy=http://127.0.0.1:$port mono Manny3.exe
