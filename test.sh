#!/bin/sh
# Builds both programs, the stand-ins in stubs/ and the tests, then runs all the tests.
set -e
cd "$(dirname "$0")"
dotnet build -c Release 001_CCEnhancer20/tests
dotnet build -c Release 002_NordeRex/tests
mono 002_NordeRex/tests/bin/Release/net48/NordeRex.Tests.exe
MONO_IOMAP=all xvfb-run -a mono 001_CCEnhancer20/tests/bin/Release/net48/CCEnhancer20.Tests.exe
