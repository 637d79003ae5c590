#!/usr/bin/env bash
# Starts the control center 003_MireVia under Mono on $DISPLAY: the log in, then (with the seeded
# config, which holds no licence) the licence message. Starts the database, builds the program and
# the vendor server stand-in (stubs/vendor), starts the stand-in on 127.0.0.1:8070 (the update
# check's VersionURL) unless it answers already, and sets what Linux lacks: TEMP, and MONO_IOMAP
# for "\" paths.
set -euo pipefail
cd "$(dirname "$0")/.."
db/start.sh
dotnet build -nologo -v q 003_MireVia/src/MireVia.vbproj
dotnet build -nologo -v q stubs/vendor/VendorServer.vbproj
if ! curl -s -o /dev/null http://127.0.0.1:8070/Version/version.asp; then
  nohup mono stubs/vendor/bin/Debug/net48/VendorServer.exe 8070 0 0 >/tmp/vendor-stub.log 2>&1 &
  sleep 1
fi
export TEMP="${TEMP:-/tmp}" MONO_IOMAP=all
# Microsoft Sans Serif drawn with Liberation Sans; Mono's event log store (the agent wizard lists its logs).
export FONTCONFIG_FILE="$PWD/003_MireVia/fonts.conf" MONO_EVENTLOG_TYPE="local:${TEMP}/evvalin-eventlog"
# The store holds the logs that Windows always has.
mkdir -p "$TEMP/evvalin-eventlog/Application" "$TEMP/evvalin-eventlog/System"
# Windows reads the names of variables in any case; the code also writes %Temp% and %temp%.
export Temp="$TEMP" temp="$TEMP"
# Mono's file dialogs open in ~/Desktop and stop at a message when it is missing.
mkdir -p "$HOME/Desktop"
exec mono 003_MireVia/src/bin/Debug/net48/MireVia.exe
