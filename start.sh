#!/usr/bin/env bash
# Starts PostgreSQL with the schema, builds the menu and the sample child program X, and opens the menu
# in the folder that holds INI/ (src/bin/Debug/net48).
set -e
cd "$(dirname "$0")"
bash db/setup.sh
dotnet build stubs/X/X.vbproj -nologo -v q
cd src/bin/Debug/net48
MONO_IOMAP=all exec mono Menu1024.exe
