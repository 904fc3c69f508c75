#!/usr/bin/env bash
# Starts the program with the device stand-in: the serial line stand-in at /dev/ttyACM0 (choose it in the
# window's COM Port box; it sorts first), and the device on its other end answering with the mA values
# given. Run as root (the link is made in /dev). Usage: bash stubs/start.sh mA mA mA [mA mA mA ...]
set -e
cd "$(dirname "$0")/.."
dotnet build -nologo -v q src/VBRS485Linemaster.vbproj
dotnet build -nologo -v q stubs/Device/Device.vbproj
source stubs/line.sh /dev/ttyACM0 /tmp/linemaster-device
mono stubs/Device/bin/Debug/net48/Device.exe /tmp/linemaster-device "$@" &
device_pid=$!
trap 'kill $device_pid $line_pid 2>/dev/null' EXIT
MONO_IOMAP=all mono src/bin/Debug/net48/VBRS485Linemaster.exe
