#!/usr/bin/env bash
# Builds the program and its tests, starts the tester's stand-in, runs the tests under Xvfb with
# the German culture the program is written for, and stops the stand-in again.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/DorleNex.Tests/DorleNex.Tests.vbproj
preload=$(bash stubs/device.sh start)
trap 'bash stubs/device.sh stop' EXIT
env "$preload" LANG=de_DE.UTF-8 xvfb-run -a dotnet test tests/DorleNex.Tests/DorleNex.Tests.vbproj --no-build "$@"
