#!/usr/bin/env bash
# Starts the program: installs Mono if it is missing, builds App and runs App.exe from its output
# folder under Mono, with the stand-ins for Windows programs (stubs/bin) first on PATH; under
# xvfb-run when there is no display.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb libgdiplus xauth >/dev/null
fi
dotnet build "$here/002_part/src/App.vbproj" -nologo -v q
cd "$here/002_part/src/bin/Debug/net48"
export PATH="$here/stubs/bin:$PATH" MONO_IOMAP=all TEMP="${TEMP:-${TMPDIR:-/tmp}}"
mkdir -p "$HOME/Desktop"
if [ -n "${DISPLAY:-}" ]; then
  exec mono App.exe "$@"
fi
exec xvfb-run -a -s "-screen 0 1280x900x24" mono App.exe "$@"
