#!/bin/sh
# Start command for the VB host program ("GaldaLor Synergy.exe" in bin/) under Mono: builds it when
# missing, starts the stand-in servers (stubs/servers/up.sh also prepares hosts, certificate and the
# .NET Framework registry value), runs the program and stops the servers when it exits.
# Arguments go to the program (e.g. -dev, -nodev, -externalcontext, -motd.xml=FILE).
set -e
cd "$(dirname "$0")"
[ -f "bin/GaldaLor Synergy.exe" ] || dotnet build Synergy.sln
PID=$(stubs/servers/up.sh)
trap 'kill "$PID" 2>/dev/null || sudo kill "$PID"' EXIT
trap 'exit 130' INT TERM
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then
  mono "bin/GaldaLor Synergy.exe" "$@"
else
  xvfb-run -a mono "bin/GaldaLor Synergy.exe" "$@"
fi
