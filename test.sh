#!/usr/bin/env bash
# Installs what is missing (Debian: mono-devel, xvfb, xauth, libgdiplus), builds the program and its
# tests, and runs the tests under Mono inside Xvfb, with stubs/ first on PATH.
set -euo pipefail
cd "$(dirname "$0")"
need=""
for p in mono-devel xvfb xauth libgdiplus; do dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"; done
if [ -n "$need" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
dotnet build tests/Lorrevik.Tests/Lorrevik.Tests.vbproj -nologo -v q -clp:ErrorsOnly
export PATH="$PWD/stubs:$PATH"
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
out=$(mktemp)
status=0
xvfb-run -a mono "$runner" tests/Lorrevik.Tests/bin/Debug/net48/Lorrevik.Tests.dll -noappdomain "$@" | tee "$out" || status=$?
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
  awk '{ print "tests: " ($1 - $2 - $3 - $4) " passed, " ($2 + $3) " failed, " $4 " skipped" }'
# A test run that ends the process (an End statement, say) leaves no summary: that is a failure too.
grep -q "Total: " "$out" || { echo "tests: the run ended before its summary"; status=1; }
rm -f "$out"
exit $status
