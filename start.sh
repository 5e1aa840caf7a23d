#!/usr/bin/env bash
# Builds and starts the program under Mono, on an Xvfb screen where no display is set.
set -eu
cd "$(dirname "$0")"
locale -a 2>/dev/null | grep -qi '^en_US.iso88591$' || localedef -i en_US -f ISO-8859-1 en_US.ISO-8859-1
export LANG=en_US.ISO-8859-1 MONO_IOMAP=all
dotnet build 001_project1/src/project1.vbproj -c Release -v q -nologo
if [ -z "${DISPLAY:-}" ]; then
  fd=$(mktemp)
  Xvfb -displayfd 3 -screen 0 1024x768x24 3>"$fd" >/dev/null 2>&1 &
  while [ ! -s "$fd" ]; do sleep 0.2; done
  export DISPLAY=:$(cat "$fd")
fi
cd 001_project1/src/bin/Release/net48
# Mono maps the program's C:\Messages paths to this folder but does not create it.
mkdir -p "C:/Messages/Logs"
exec mono project1.exe
