#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests under Mono in a virtual display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Tests.vbproj -nologo -v q
cd bin/Debug
set +e
MONO_IOMAP=all xvfb-run -a mono xunit.console.exe Tests.dll -parallel none -noshadow | tee ../run.log
rc=${PIPESTATUS[0]}
set -e
# xunit's summary as the plain closing line: "N passed, N failed".
awk -F'[:,] *' '/Total:/ {print $2-$4-$6-$8 " passed, " $4+$6 " failed"}' ../run.log
exit $rc
