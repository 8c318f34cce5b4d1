#!/usr/bin/env bash
# Installs what a fresh machine lacks (Mono, Xvfb, g++), builds the tests, lays them out as the
# installed program under run/tests/C:/NewbieIDE/ (so that Application.StartupPath is that folder) and
# runs them under Mono and Xvfb, the way start.sh runs the program.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/prerequisites.sh"
dotnet build "$root/tests/NewbieIDE.Tests.vbproj" -nologo -v quiet
program="$root/run/tests/C:/NewbieIDE"
rm -rf "$root/run/tests"
bash "$root/layout.sh" "$root/tests/bin/Debug/net48" "$program"
cd "$root/run/tests"
export MONO_IOMAP=all PATH="$root/stubs/console_runner:$PATH"
status=0
xvfb-run -a mono "$program/NewbieIDE.Tests.exe" -noColor -noLogo -parallelMode none | tee output.txt || status=$?
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' output.txt |
  while read -r total errors failed skipped; do echo "tests: $((total - failed - skipped)) passed, $failed failed"; done
exit $status
