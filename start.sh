#!/usr/bin/env bash
# Builds the program and starts it with its stand-ins: the printer queue, the settings and the
# Access databases where missing (src/setup.sh), and the SQL Server stand-in on the port that the
# setting LYDJD\gwb good names. Needs a display (DISPLAY, or run it under xvfb-run).
set -e
cd "$(dirname "$0")"
bash stubs/install.sh
dotnet build src/part.vbproj -c Release -v q -nologo
dotnet build stubs/tds/tds.vbproj -c Release -v q -nologo
bash src/setup.sh
mono stubs/tds/bin/Release/net48/tds.exe src &
trap 'kill $!' EXIT
mono src/bin/Release/net48/part.exe
