#!/usr/bin/env bash
# Builds and starts Lorrevik under Mono in run/ (git-ignored): Mono keeps the program's
# C:\Belvotia\... paths as file names in the current folder. stubs/ comes first on PATH, and
# Xvfb stands in for a display when there is none.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/Lorrevik.vbproj -nologo -v q
mkdir -p run
cd run
# An installation starts with an empty backup job list; the start-up diagnostics read it.
[ -e 'C:\Belvotia\Lorrevik\B\config\copies.dll' ] || : > 'C:\Belvotia\Lorrevik\B\config\copies.dll'
# Windows' hardware tools leave their listings for the diagnostics; stubs/ stands in for them.
[ -e 'C:\Belvotia\Lorrevik\I\bat\21pb.dll' ] || ../stubs/hardware-listings
export PATH="$PWD/../stubs:$PATH"
if [ -n "${DISPLAY:-}" ]; then
  exec mono ../src/bin/Debug/net48/Lorrevik.exe
fi
exec xvfb-run -a mono ../src/bin/Debug/net48/Lorrevik.exe
