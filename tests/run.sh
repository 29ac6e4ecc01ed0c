#!/bin/bash
# Builds E_Terminal, its tests and the host stand-ins, then runs the tests under Mono, with the
# serial-line stand-in preloaded; under Xvfb when no display is set.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/ETerminal.Tests.vbproj
out=tests/bin/Debug/net48
gcc -shared -fPIC -o "$out/libuser32.so" stubs/user32.c
gcc -shared -fPIC -o "$out/libserial.so" stubs/serial.c -ldl
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd "$out"
tests=(env LD_PRELOAD="$PWD/libserial.so" mono "$runner" ETerminal.Tests.dll -noshadow)
if [ -z "${DISPLAY:-}" ]; then
    tests=(xvfb-run -a "${tests[@]}")
fi
"${tests[@]}"
