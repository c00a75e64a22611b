#!/usr/bin/env bash
# Builds the program and its tests and runs them under Xvfb with a fresh HOME, so that the
# settings and the databases are the tests' own; ends with a line "N passed, N failed".
set -e
cd "$(dirname "$0")"
dotnet build tests.vbproj -c Release -v q -nologo
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
export HOME=$(mktemp -d)
bash ../src/setup.sh
set +e
xvfb-run -a mono "$runner" bin/Release/net48/tests.dll -parallel none | tee "$HOME/out.txt"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$HOME/out.txt" |
  { read -r total errors failed skipped; echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"; }
exit $rc
