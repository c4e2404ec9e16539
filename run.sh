#!/usr/bin/env bash
# Builds the program and the stand-ins in stubs/, starts the PB-100's stand-in on its serial line,
# then starts the program (./run.sh) or builds and runs the tests (./run.sh test).
# Needs an X display: under Xvfb, run it as xvfb-run -a ./run.sh
# Settings: PB100_PORT, the stand-in's line (/dev/ttyUSB0); PB100_PHONES, its phones file
# (stubs/phones.txt); PB100_OPTIONS, -e for the revision without beep; ALLUSERSPROFILE, the folder that holds the data folder (~/ProgramData).
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
export PB100_PORT=${PB100_PORT:-/dev/ttyUSB0} PB100_LOG=$root/build/pb100.log
phones=${PB100_PHONES:-$root/stubs/phones.txt}
[ "${1:-}" = test ] && phones=$root/tests/phones.txt
mkdir -p build
for project in src/Zenvizo.vbproj stubs/PB100/PB100.vbproj stubs/Explorer/Explorer.vbproj; do
  dotnet build -c Release -nologo -v q -clp:NoSummary "$project"
done
# Mono starts a managed explorer.exe found on PATH without its folder, so PATH gets a launcher.
mkdir -p build/bin
printf '#!/bin/sh\nexec mono %s "$@"\n' "$root/stubs/Explorer/bin/Release/net48/explorer.exe" > build/bin/explorer.exe
chmod +x build/bin/explorer.exe
gcc -shared -fPIC -o build/serial-shim.so stubs/serial-shim.c -ldl
: > "$PB100_LOG"
socat PTY,link="$PB100_PORT",raw,echo=0 EXEC:"mono $root/stubs/PB100/bin/Release/net48/PB100.exe $phones $PB100_LOG ${PB100_OPTIONS:-}" &
socat_pid=$!
trap 'kill $socat_pid 2>/dev/null' EXIT
for _ in $(seq 100); do [ -e "$PB100_PORT" ] && break; sleep 0.1; done
export MONO_IOMAP=all ALSA_CONFIG_PATH=$root/stubs/alsa.conf PATH=$root/build/bin:$PATH
if [ "${1:-}" = test ]; then
  dotnet build -c Release -nologo -v q -clp:NoSummary tests/Zenvizo.Tests.vbproj
  LD_PRELOAD=$root/build/serial-shim.so mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Release/net48/Zenvizo.Tests.dll -noshadow -parallel none
else
  export ALLUSERSPROFILE=${ALLUSERSPROFILE:-$HOME/ProgramData}
  LD_PRELOAD=$root/build/serial-shim.so mono src/bin/Release/net48/Zenvizo.exe
fi
