#!/usr/bin/env bash
# Installs from Debian's packages what a fresh machine lacks to run NewbieIDE and its tests: Mono,
# Xvfb, xauth and g++ (to which the stand-in for MinGW's g++ hands on); nothing that is already there.
# usage: bash prerequisites.sh
set -eu
missing=()
command -v mono >/dev/null || missing+=(mono-complete)
command -v xvfb-run >/dev/null || missing+=(xvfb)
command -v xauth >/dev/null || missing+=(xauth)
command -v g++ >/dev/null || missing+=(g++)
if [ ${#missing[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}" >/dev/null
fi
