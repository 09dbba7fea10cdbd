#!/usr/bin/env bash
# Builds everything and runs all the tests under Mono, in a virtual display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/BRIDEDOR.Tests
export MONO_IOMAP=all
# In process: under Mono the runner's separate agent can close its connection before answering the
# runner's stop, which fails a run whose tests have all passed.
xvfb-run -a -s "-screen 0 1280x1024x24" mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
    tests/BRIDEDOR.Tests/bin/Debug/net48/BRIDEDOR.Tests.dll --noresult --inprocess
