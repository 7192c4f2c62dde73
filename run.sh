#!/usr/bin/env bash
# Builds BESTview with its stand-ins, then
#   ./run.sh test                        runs the tests under Xvfb
#   ./run.sh [port] [device address]     starts the device stand-in on COM<port> (1) in this folder
#                                        and the program against it; the stand-in stops with it.
# The program and the tests run with the modem-line library preloaded (the cable's stand-in).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build stubs/DeviceStandIn -nologo -v q
dotnet build src -nologo -v q
bin=stubs/DeviceStandIn/bin/Debug/net48
export LD_PRELOAD="$PWD/$bin/modemlines.so"

if [ "${1:-}" = test ]; then
  settings=$(mktemp -d)
  trap 'rm -rf "$settings"' EXIT
  XDG_CONFIG_HOME="$settings" xvfb-run -a dotnet test tests/BESTview.Tests -nologo
  exit
fi

port=${1:-1}
mono "$bin/DeviceStandIn.exe" "$port" "${2:-}" &
device=$!
trap 'kill $device 2>/dev/null; rm -f "COM$port"' EXIT
while [ ! -e "COM$port" ]; do sleep 0.2; done
if [ -n "${DISPLAY:-}" ]; then
  mono src/bin/Debug/net48/BESTview.exe
else
  xvfb-run -a mono src/bin/Debug/net48/BESTview.exe
fi
