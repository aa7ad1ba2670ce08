#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono (on Xvfb when no display is set).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/WebSearcher.Tests -nologo -v q
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1280x800x24 >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb' EXIT
  export DISPLAY=:97
  sleep 1
fi
cd tests/WebSearcher.Tests/bin/Debug/net48
MONO_IOMAP=all mono xunit.console.exe WebSearcher.Tests.dll -noappdomain -parallel none
