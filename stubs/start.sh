#!/bin/sh
# Starts the EMS unit stand-in on a pseudo-terminal linked at $EMS_PORT (default /dev/ttyUSB-EMS),
# then the program under Mono with MONO_IOMAP=all and the ttyfix preload, and stops the stand-in
# when the program exits. Builds nothing: run `dotnet build EMSAnalyzer.slnx` first.
# Usage: stubs/start.sh [program arguments, e.g. /u=...]
root=$(cd "$(dirname "$0")/.." && pwd)
port=${EMS_PORT:-/dev/ttyUSB-EMS}
unit=$(ls "$root"/stubs/EMSUnit/bin/*/net48/EMSUnit.exe | head -n 1)
exe=$(ls "$root"/001_EMSAnalyzer/src/bin/*/net48/EMSAnalyzer.exe | head -n 1)
mono "$unit" "$port" &
pid=$!
sleep 1
MONO_IOMAP=all LD_PRELOAD="$(dirname "$unit")/libttyfix.so" mono "$exe" "$@"
rc=$?
kill $pid
rm -f "$port"
exit $rc
