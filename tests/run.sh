#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual X display.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build Tests.vbproj -nologo -v quiet
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# The settings and window states that the tests save go to a throw-away home.
HOME="$(mktemp -d)" timeout 1200 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" bin/Debug/net48/Tests.dll -noshadow "$@"
