#!/bin/sh
# Starts CCEnhancer with its stand-ins from stubs/: builds them, serves stubs/ruleshost on 127.0.0.1 as the
# rules host (the program reaches it through http_proxy), puts the CCleaner stand-in beside the program and
# runs it under Mono. Arguments are passed on (/BG starts the background mode). Needs a display.
set -e
cd "$(dirname "$0")"
port=${RULESHOST_PORT:-8642}
for project in 001_CCEnhancer20/src stubs/ruleshost stubs/CCleaner; do
    dotnet build -c Release -v q --nologo "$project"
done
out=001_CCEnhancer20/src/bin/Release/net48
cp stubs/CCleaner/bin/Release/net48/CCleaner.exe "$out/"
mono stubs/ruleshost/bin/Release/net48/RulesHost.exe stubs/ruleshost "$port" &
host=$!
trap 'kill $host' EXIT
MONO_IOMAP=all http_proxy=http://127.0.0.1:$port mono "$out/CCEnhancer20.exe" "$@"
