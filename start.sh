#!/bin/bash
# Starts Leto under Mono: builds if needed, starts the local server stand-in (stubs/servizi) on
# 127.0.0.1 and points the program's server settings at it; under xvfb-run when there is no DISPLAY.
set -e
cd "$(dirname "$0")"
out=Leto/src/bin/Debug/net48
srv=stubs/servizi/bin/Debug/net48/servizi.exe
[ -f "$out/Leto.exe" ] && [ -f "$srv" ] || dotnet build Leto.sln -nologo -v q -clp:NoSummary
port=${LETO_PORT:-8765}
mono "$srv" "$port" "$out/Leto.exe" & srvpid=$!
trap 'kill $srvpid 2>/dev/null' EXIT
sed -i "s#<value>https\?://[^<]*</value>#<value>http://127.0.0.1:$port</value>#" "$out/Leto.exe.config"
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then mono "$out/Leto.exe"; else xvfb-run -a -s "-screen 0 1920x1200x24" mono "$out/Leto.exe"; fi
