#!/usr/bin/env bash
# Builds and starts the program from its output folder under Mono (Xvfb when no screen is set).
set -euo pipefail
root="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$root/ZALNOLIA.sln" -v q -nologo >/dev/null
out="$root/014_ZALNOLIA/src/bin/Debug/net48"
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :90 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  trap 'kill $! 2>/dev/null || true' EXIT
  export DISPLAY=:90
  sleep 2
fi
cd "$out"
MONO_IOMAP=all mono ZALNOLIA.exe "$@"
