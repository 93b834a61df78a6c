#!/bin/bash
# Builds Connect2WSUS and starts it under Mono ("./run.sh"), or builds and runs its tests
# ("./run.sh test"). Both run with the stand-ins of stubs/ on PATH and a fresh copy of the stand-in
# Windows folder stubs/Windows as %windir%; the tests also get a registry of their own.
set -e
cd "$(dirname "$0")"
export windir=$(mktemp -d) MONO_IOMAP=all PATH="$PWD/stubs:$PATH"
cp -r stubs/Windows/. "$windir"
if [ "$1" = test ]; then
    export MONO_REGISTRY_PATH=$(mktemp -d)
    dotnet build tests -c Release
    packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
    xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Release/net48/Connect2WSUS.Tests.dll
else
    dotnet build src -c Release
    mono src/bin/Release/net48/Connect2WSUS.exe
fi
