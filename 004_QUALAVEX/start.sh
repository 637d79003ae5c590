#!/usr/bin/env bash
# Starts the agent service LTService (004_QUALAVEX) in the foreground with mono-service, against
# the site of 002_EvvaLin (http://127.0.0.1:8080/EvvaLin/Dataserver.aspx, which 002_EvvaLin/start.sh
# starts with the database). Sets what Linux lacks: WINDIR (a folder of its own), an event log
# store (MONO_EVENTLOG_TYPE) and MONO_IOMAP for "\" paths. The agent logs to LTService.log beside
# QUALAVEX.exe. Stop it with Ctrl+C or: kill $(cat /tmp/evvalin-agent/LTService.lock)
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build -nologo -v q 002_EvvaLin/src/EvvaLin.vbproj
002_EvvaLin/start.sh
dotnet build -nologo -v q 004_QUALAVEX/src/QUALAVEX.vbproj
RUN=/tmp/evvalin-agent
BIN=$PWD/004_QUALAVEX/src/bin/Debug/net48
mkdir -p "$RUN/windir/qualavex" "$RUN/eventlog"
export WINDIR="$RUN/windir" MONO_EVENTLOG_TYPE="local:$RUN/eventlog" MONO_IOMAP=all
exec mono-service --no-daemon -l:"$RUN/LTService.lock" -d:"$BIN" "$BIN/QUALAVEX.exe"
