#!/bin/bash
# Starts FreenauteSTART under Mono, as README.md tells: "./run.sh setup" opens the configuration window,
# "./run.sh" alone is the run made at each computer start. Builds first; uses Xvfb when there is no display.
cd "$(dirname "$0")" || exit 1
dotnet build src -v q -nologo >/dev/null || { echo "build failed: dotnet build src" >&2; exit 1; }
bin=src/bin/Debug/net48
export MONO_IOMAP=all temp="${temp:-${TMPDIR:-/tmp}}"
if [ -z "$DISPLAY" ]; then
    Xvfb :98 -screen 0 1024x768x24 >/dev/null 2>&1 & xvfb=$!
    export DISPLAY=:98
    sleep 1
fi
mono "$bin/FreenauteSTART.exe" "$@"
status=$?
[ -n "$xvfb" ] && kill "$xvfb"
exit $status
