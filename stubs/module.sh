#!/usr/bin/env bash
# Starts the module's stand-in: socat makes a pseudo-terminal pair whose program end is
# /dev/ttyUSB0 (a name the automatic search lists) and whose other end the stand-in answers on.
# Usage: stubs/module.sh MODEL   (T121, T120, K120 or K121); Ctrl-C stops both.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
dotnet build -v q "$here/ModuleSim/ModuleSim.vbproj" >/dev/null
socat pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=/tmp/module &
trap 'kill $!' EXIT
sleep 1
mono "$here/ModuleSim/bin/Debug/net48/ModuleSim.exe" "${1:-T121}" /tmp/module
