#!/bin/bash
# The README's test command: builds the program, the stand-in and the tests, starts the stand-in
# on port 80 (serving a new empty update folder, $UPDATES) unless one already answers there (then
# the tests lay out their update files in the folder it serves and put back what was there), and
# Xvfb when no DISPLAY is set, runs the tests under Mono and prints "P passed, F failed"; exits
# non-zero when a test fails. It stops only what it started.
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q || exit 1
dotnet build stubs/StandIn/StandIn.vbproj -nologo -v q -o stubs/StandIn/bin/run || exit 1
dotnet build stubs/SampleAddIn/SampleAddIn.vbproj -nologo -v q || exit 1
mkdir -p ~/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run
export XDG_DATA_HOME="$(mktemp -d)"
RESULTS="$(mktemp)"
if (exec 3<>/dev/tcp/127.0.0.1/80) 2>/dev/null; then
  # The stand-in's update folder: its first argument, from the folder it was started in.
  PID=$(pgrep -f '^mono .*StandIn\.exe' | head -1)
  UPDATES=$(cd "/proc/$PID/cwd" && realpath -m "$(tr '\0' '\n' < "/proc/$PID/cmdline" | sed -n 3p | grep . || echo updates)")
  export UPDATES
  # The tests' update files stand in for the user's only while they run.
  [ -d "$UPDATES/downloads" ] && cp -a "$UPDATES/downloads" "$RESULTS.downloads"
else
  export UPDATES="${UPDATES:-$(mktemp -d)}"
  mono stubs/StandIn/bin/run/StandIn.exe "$UPDATES" > "$RESULTS.standin" 2>&1 &
  STANDIN=$!
fi
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:98
  rm -f /tmp/.X98-lock /tmp/.X11-unix/X98
  Xvfb :98 -screen 0 1024x768x24 -nolisten tcp > /dev/null 2>&1 &
  XVFB=$!
fi
sleep 2
mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe tests/bin/Debug/net48/Tests.dll -parallel none -noappdomain -verbose | tee "$RESULTS"
kill $STANDIN $XVFB 2>/dev/null
if [ -z "$STANDIN" ] && [ -n "$UPDATES" ]; then
  rm -rf "$UPDATES/downloads"
  [ -d "$RESULTS.downloads" ] && mv "$RESULTS.downloads" "$UPDATES/downloads"
fi
TOTALS=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$RESULTS" | tail -1)
read -r TOTAL ERRORS FAILED SKIPPED <<< "$(echo "$TOTALS" | grep -o '[0-9]\+' | tr '\n' ' ')"
[ -n "$TOTAL" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((TOTAL - ERRORS - FAILED - SKIPPED)) passed, $((FAILED + ERRORS)) failed"
[ "$((FAILED + ERRORS))" -eq 0 ]
