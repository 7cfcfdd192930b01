#!/bin/bash
# Starts FreenauteSTART under Mono, as README.md tells: "./run.sh setup" opens the configuration window,
# "./run.sh" alone is the run made at each computer start. Builds first; starts the stand-in of the SMS
# gateway and of the publisher's site (stubs/) on 127.0.0.1 and points FreenauteSTART.exe.config at it;
# puts the stand-in of xdg-open first on PATH; uses Xvfb when there is no display.
cd "$(dirname "$0")" || exit 1
for project in src stubs; do
    dotnet build $project -v q -nologo >/dev/null || { echo "build failed: dotnet build $project" >&2; exit 1; }
done
bin=src/bin/Debug/net48
port="${GATEWAY_PORT:-8089}"
mkdir -p stubs/outbox stubs/site
touch stubs/accounts.txt
mono stubs/bin/Debug/net48/Stubs.exe "$port" stubs/accounts.txt stubs/outbox stubs/site & gateway=$!
sed -i -e "/name=\"URL_6\"/{n;s#<value>.*</value>#<value>http://127.0.0.1:$port/sendmsg?user=</value>#}" \
    -e "/name=\"URL_7\"/{n;s#<value>.*</value>#<value>http://127.0.0.1:$port/</value>#}" "$bin/FreenauteSTART.exe.config"
export MONO_IOMAP=all temp="${temp:-${TMPDIR:-/tmp}}"
export PATH="$PWD/stubs:$PATH" XDG_OPEN_LOG="$PWD/stubs/opened.txt"
if [ -z "$DISPLAY" ]; then
    Xvfb :98 -screen 0 1024x768x24 >/dev/null 2>&1 & xvfb=$!
    export DISPLAY=:98
fi
sleep 1
mono "$bin/FreenauteSTART.exe" "$@"
status=$?
kill "$gateway" $xvfb
exit $status
