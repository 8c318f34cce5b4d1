#!/usr/bin/env bash
# Installs what a fresh machine lacks (prerequisites.sh), builds NewbieIDE, lays it out under
# run/C:/NewbieIDE/ and starts it under Mono, with the stand-in console runner of stubs/ on the PATH,
# on the display in DISPLAY or under Xvfb where there is none.
# usage: bash start.sh [FILE]
set -e
root=$(cd "$(dirname "$0")" && pwd)
program="$root/run/C:/NewbieIDE"
bash "$root/prerequisites.sh"
dotnet build "$root/src/NewbieIDE.vbproj" -c Release -nologo -v quiet
bash "$root/layout.sh" "$root/src/bin/Release/net48" "$program"
export MONO_IOMAP=all PATH="$root/stubs/console_runner:$PATH"
if [ -n "${DISPLAY:-}" ]; then
  exec mono "$program/NewbieIDE.exe" "$@"
fi
exec xvfb-run -a mono "$program/NewbieIDE.exe" "$@"
