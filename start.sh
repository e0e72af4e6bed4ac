#!/bin/bash
# Builds if needed and starts the program from its output folder (the database file name is relative).
set -u
cd "$(dirname "$0")"
. ./env.sh
dotnet build src/prjPosSystem.vbproj -nologo -v q || exit 1
cd src/bin/Debug/net48 && exec mono prjPosSystem.exe
