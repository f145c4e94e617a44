#!/usr/bin/env bash
# Installs and builds (setup.sh), sets up the printer stand-in, starts the server stand-in on
# port 8081, then the program with /isDebug (so it talks to that server) on $DISPLAY, or under
# Xvfb when there is no display.
set -e
cd "$(dirname "$0")"
bash setup.sh
bash stubs/printer.sh
mono stubs/Server/bin/Release/net48/WxBoxServer.exe 8081 &
server=$!
trap 'kill $server' EXIT
sleep 1
cd src/bin/Release/net48
if [ -n "$DISPLAY" ]; then
  mono evnoRia.exe /isDebug
else
  xvfb-run -a -s "-screen 0 1280x800x24" mono evnoRia.exe /isDebug
fi
