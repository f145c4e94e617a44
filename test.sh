#!/usr/bin/env bash
# Installs and builds (setup.sh), sets up the printer stand-in, then runs the tests under Xvfb.
# The tests start the server stand-in themselves, on port 8081.
set -e
cd "$(dirname "$0")"
bash setup.sh
bash stubs/printer.sh
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd tests/bin/Release/net48
timeout 1200 xvfb-run -a -s "-screen 0 1280x800x24" mono "$runner" evnoRia.Tests.dll -noappdomain -parallel none
