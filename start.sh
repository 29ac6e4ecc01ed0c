#!/bin/bash
# Builds E_Terminal and the host stand-ins into build/, starts the device stand-in on the sample
# data at /tmp/eterminal-device (type that path into the Port Name box), then starts the program
# with the serial-line stand-in preloaded.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/ETerminal.vbproj -o build
gcc -shared -fPIC -o build/libuser32.so stubs/user32.c
gcc -shared -fPIC -o build/libserial.so stubs/serial.c -ldl
python3 stubs/device.py /tmp/eterminal-device stubs/events.txt stubs/parameters.txt &
device=$!
trap "kill $device" EXIT
LD_PRELOAD="$PWD/build/libserial.so" mono build/E_Terminal.exe
