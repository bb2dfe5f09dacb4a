#!/usr/bin/env bash
# Builds SWC5090, its stand-ins and the tests, then runs every test run under Xvfb with the module
# stand-in's pty fix, and ends with the line "N passed, N failed".
# Each run is one start of the program: first start (licence accepted), licence declined, a later
# start, debug mode (pwd=Debug) and test mode (pwd=Coll).
set -u
cd "$(dirname "$0")/.."
dotnet build -v q -nologo stubs/ModuleStandIn/ModuleStandIn.vbproj >/dev/null || exit 1
dotnet build -v q -nologo tests/SWC5090.Tests.vbproj 2>&1 | grep -E "error|rror\(s\)" ; [ "${PIPESTATUS[0]}" = 0 ] || exit 1
gcc -shared -fPIC -o stubs/ModuleStandIn/libptyfix.so stubs/ModuleStandIn/ptyfix.c -ldl || exit 1
bash stubs/printer.sh
grep -q "updates.example" /etc/hosts || echo "127.0.0.1 updates.example" >> /etc/hosts
export FONTCONFIG_FILE=$PWD/stubs/fonts.conf
bin=tests/bin/Debug/net48
passed=0; failed=0
for run in first:: decline:: later:: debug:pwd=Debug: coll:pwd=Coll:; do
  name=${run%%:*}; args=${run#*:}; args=${args%:}
  out=$(SWC5090_TEST_RUN=$name SWC5090_TEST_ARGS=$args MONO_IOMAP=all LD_PRELOAD="$PWD/stubs/ModuleStandIn/libptyfix.so" \
        timeout 1200 xvfb-run -a -s "-screen 0 1024x768x24" mono $bin/xunit.console.exe $bin/SWC5090.Tests.dll \
        -parallel none -noappdomain -trait "Run=$name" 2>&1)
  rc=$?
  echo "$out" | grep -vE "^\s+at |^\s*$"
  line=$(echo "$out" | grep -E "Total: [0-9]+" | tail -1)
  t=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
  e=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
  if [ -z "$line" ]; then echo "run $name ended without a summary (exit $rc)"; failed=$((failed+1)); continue; fi
  passed=$((passed+t-f)); failed=$((failed+f+e))
done
echo "$passed passed, $failed failed"
[ $failed = 0 ]
