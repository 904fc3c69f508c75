#!/usr/bin/env bash
# Builds the program and runs its tests: the window under Xvfb, the serial jobs through the serial line
# stand-in (/dev/ttyACM0 for the program, /tmp/linemaster-device for the tests' device end; run as root).
set -e
cd "$(dirname "$0")/.."
source stubs/line.sh /dev/ttyACM0 /tmp/linemaster-device
trap 'kill $line_pid 2>/dev/null' EXIT
xvfb-run -a dotnet test tests/VBRS485Linemaster.Tests.vbproj "$@"
