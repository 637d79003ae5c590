#!/usr/bin/env bash
# Starts the tray program 001_LTATray under Mono on $DISPLAY (which needs a system tray, e.g.
# trayer). Builds it and the vendor server stand-in (stubs/vendor), starts the stand-in on
# 127.0.0.1:8070 unless it answers already, puts Debian's mysql client (in an xterm) where the
# MySQL Prompt looks for it, and sets what Linux lacks: TEMP, and MONO_IOMAP for "\" paths. Registers
# the agent service LTService in Mono's registry, as its installer would on Windows, for Start/Stop Agent
# (stubs/ServiceProcess): its ImagePath is 004_QUALAVEX/start.sh.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build -nologo -v q 001_LTATray/src/LTATray.vbproj
dotnet build -nologo -v q stubs/vendor/VendorServer.vbproj
out=001_LTATray/src/bin/Debug/net48
mkdir -p "$out/Mysql/Bin"
printf '#!/bin/sh\nexec xterm -e mysql -h 127.0.0.1 "$@"\n' > "$out/Mysql/Bin/Mysql.exe"
chmod +x "$out/Mysql/Bin/Mysql.exe"
if ! curl -s -o /dev/null http://127.0.0.1:8070/Version/version.asp; then
  nohup mono stubs/vendor/bin/Debug/net48/VendorServer.exe 8070 0 0 >/tmp/vendor-stub.log 2>&1 &
  sleep 1
fi
csharp -e 'Microsoft.Win32.Registry.SetValue(@"HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LTService", "ImagePath", "\"'"$PWD"'/004_QUALAVEX/start.sh\"");'
export TEMP="${TEMP:-/tmp}" MONO_IOMAP=all
exec mono "$out/LTATray.exe"
