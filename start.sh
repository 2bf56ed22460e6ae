#!/usr/bin/env bash
# Starts the program: builds it, installs the first-start settings when they are absent, starts the
# stand-in MSN server (stubs/MSNServer) on this machine and then the program itself.
set -e
cd "$(dirname "$0")"
dotnet build stubs/MSNServer/MSNServer.vbproj -nologo -v q --disable-build-servers
dotnet build MSNBotUI/src/MSNBotUI.csproj -nologo -v q --disable-build-servers
bash MSNBotUI/settings/install.sh
mono stubs/MSNServer/bin/Debug/net48/MSNServer.exe &
server=$!
trap 'kill $server' EXIT
cd MSNBotUI/src/bin/Debug/net48
MONO_IOMAP=all mono MSNBotUI.exe
