#!/usr/bin/env bash
# Lays a build of NewbieIDE out as the installed program: the build's files (langs/ and an empty temp/
# among them) and the stand-in in stubs/ for MinGW's g++ in mingw/bin/, where the program looks for it.
# usage: bash layout.sh BUILD_OUTPUT_FOLDER PROGRAM_FOLDER
set -e
root=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$2/mingw/bin" "$2/temp"
cp -ru "$1/." "$2/"
cp "$root/stubs/mingw/bin/g++.exe" "$2/mingw/bin/"
