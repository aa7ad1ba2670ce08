#!/usr/bin/env bash
# Starts the program on this Linux host: builds it (with the Windows DLL stand-in), then runs it under
# Mono with MONO_IOMAP=all, on $DISPLAY or, when none is set, on a new Xvfb display :98.
# Setting.ini and favicon/ are kept in src/bin/Debug/net48, beside WebSearcher.exe.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build src -nologo -v q
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :98 -screen 0 1280x800x24 >/dev/null 2>&1 &
  export DISPLAY=:98
  sleep 1
fi
cd src/bin/Debug/net48
MONO_IOMAP=all exec mono WebSearcher.exe "$@"
