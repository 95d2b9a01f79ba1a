#!/bin/sh
# Builds OLLE and starts it on the display in $DISPLAY, from its output folder.
set -e
cd "$(dirname "$0")"
dotnet build src -nologo -v q
cd src/bin/Debug/net48
MONO_IOMAP=all exec mono OLLE.exe
