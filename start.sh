#!/bin/sh
# Builds OLLE and starts it on the display in $DISPLAY, from its output folder, with the stand-in of
# the vendor's server on 127.0.0.1:$OLLE_SERVER_PORT (8080 unless set) as its HTTP proxy.
set -e
cd "$(dirname "$0")"
for project in src stubs/VendorServer stubs/HelpViewer; do dotnet build $project -nologo -v q; done
port=${OLLE_SERVER_PORT:-8080}
mono stubs/VendorServer/bin/Debug/net48/VendorServer.exe "$port" &
server=$!
trap 'kill $server' EXIT
cd src/bin/Debug/net48
http_proxy=http://127.0.0.1:$port MONO_IOMAP=all mono OLLE.exe
