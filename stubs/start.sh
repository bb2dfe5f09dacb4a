#!/usr/bin/env bash
# Starts SWC5090 with the module stand-in (stubs/ModuleStandIn) on /dev/ttyUSB90.
# Usage: bash stubs/start.sh [model] [pwd=Debug|pwd=Coll] [reg=value ...]
#   model: 1-5 or D5293S, D5294S, D5072S, D5072D, D5273S (default D5072D); reg=value presets stand-in registers.
# In the program choose the port with Module > Serial (/dev/ttyUSB90). Without a DISPLAY it runs under Xvfb.
set -eu
cd "$(dirname "$0")/.."
model=${1:-D5072D}; shift || true
args=(); presets=()
for a in "$@"; do case "$a" in pwd=*) args+=("$a");; *) presets+=("$a");; esac; done
dotnet build -v q -nologo src/SWC5090.vbproj >/dev/null
dotnet build -v q -nologo stubs/ModuleStandIn/ModuleStandIn.vbproj >/dev/null
bash stubs/printer.sh
gcc -shared -fPIC -o stubs/ModuleStandIn/libptyfix.so stubs/ModuleStandIn/ptyfix.c -ldl
mono stubs/ModuleStandIn/bin/Debug/net48/ModuleStandIn.exe "$model" port=/dev/ttyUSB90 "${presets[@]}" > /tmp/standin.log 2>&1 &
standin=$!
trap 'kill $standin 2>/dev/null || true' EXIT
for i in $(seq 50); do grep -q '^ready' /tmp/standin.log && break; sleep 0.2; done
run=(env FONTCONFIG_FILE="$PWD/stubs/fonts.conf" MONO_IOMAP=all LD_PRELOAD="$PWD/stubs/ModuleStandIn/libptyfix.so" mono src/bin/Debug/net48/SWC5090.exe "${args[@]}")
if [ -n "${DISPLAY:-}" ]; then "${run[@]}"; else xvfb-run -a -s "-screen 0 1024x768x24" "${run[@]}"; fi
