#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono (on Xvfb when no display is set).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/WebSearcher.Tests -nologo -v q
if [ -z "${DISPLAY:-}" ]; then
  n=97
  while [ -e /tmp/.X11-unix/X$n ] || [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
  Xvfb :$n -screen 0 1280x800x24 >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb' EXIT
  export DISPLAY=:$n
  sleep 1
fi
cd tests/WebSearcher.Tests/bin/Debug/net48
MONO_IOMAP=all timeout -s QUIT -k 20 600 mono xunit.console.exe WebSearcher.Tests.dll -noappdomain -parallel none ${XUNIT_ARGS:-} | tee xunit.out
# the summary as a plain "N passed, N failed" line
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' xunit.out |
  awk '{print "xunit: " $1-$2-$3-$4 " passed, " $2+$3 " failed, " $4 " skipped"}'
