#!/bin/bash
# Starts the program as a user would on this machine: builds it and the stand-in, starts the
# stand-in (weather service and update server) on port 80 and Xvfb when no DISPLAY is set, gives
# Mono the current user's Run key that Windows always has, points the program's settings at the
# stand-in on its first start, then starts the program in the folder its data folders are in.
# UPDATES names the folder the stand-in serves as the update server (default: stubs/updates).
set -e
cd "$(dirname "$0")/.."
dotnet build MeteoFusion/src/MeteoFusion.vbproj -nologo -v q
dotnet build stubs/StandIn/StandIn.vbproj -nologo -v q -o stubs/StandIn/bin/run
mkdir -p ~/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run
OUT="$PWD/MeteoFusion/src/bin/Debug/net48"
SETTINGS="${XDG_DATA_HOME:-$HOME/.local/share}/MeteoFusion/MeteoFusion.exe_Url_$(printf 'file://%s' "$OUT/MeteoFusion.exe" | sha1sum | cut -c1-40)"
[ -f "$SETTINGS/user.config" ] || { mkdir -p "$SETTINGS"; cp stubs/StandIn/user.config "$SETTINGS/"; }
if ! (exec 3<>/dev/tcp/127.0.0.1/80) 2>/dev/null; then
  nohup mono stubs/StandIn/bin/run/StandIn.exe "${UPDATES:-$PWD/stubs/updates}" > /tmp/standin.log 2>&1 &
  sleep 2
fi
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  (Xvfb :99 -screen 0 1024x768x24 -nolisten tcp > /dev/null 2>&1 &)
  sleep 2
fi
cd "$OUT"
exec mono MeteoFusion.exe
