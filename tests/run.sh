#!/usr/bin/env bash
# Builds all four parts and the tests, starts the stand-ins the tests use, and runs the tests.
# Needs an X display: xvfb-run -a bash tests/run.sh
set -e
cd "$(dirname "$0")/.."
bash stubs/start-services.sh
dotnet build tests/Tests.vbproj
cd tests/bin/Debug/net48
MONO_IOMAP=all mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" Tests.dll -noshadow -parallel none
