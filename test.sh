#!/bin/bash
# Builds everything and runs all tests under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build Editor.slnx
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
    tests/Tests/bin/Debug/net48/Tests.dll tests/ActionSwitchTests/bin/Debug/net48/ActionSwitchTests.dll
