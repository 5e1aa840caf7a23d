#!/usr/bin/env bash
# Builds and starts the program under Mono, on an Xvfb screen where no display is set, together with the
# stand-in control head (stubs/ControlHead). As root the stand-in runs in a network namespace at 198.18.0.1
# and the program in another one whose default route goes via that address, so that the program's
# connection poll finds the head as its Ethernet adapter's gateway. Where namespaces can't be made, both
# run on 127.0.0.1, where the poll does not find the head but the Communication menu's Test, Update and
# Download items reach it. The stand-in answers the identity request with
# CONTROL_HEAD_REVISION (default "Control Head Rev 2.0.0.0 01").
set -eu
cd "$(dirname "$0")"
locale -a 2>/dev/null | grep -qi '^en_US.iso88591$' || localedef -i en_US -f ISO-8859-1 en_US.ISO-8859-1
export LANG=en_US.ISO-8859-1 MONO_IOMAP=all
dotnet build 001_project1/src/project1.vbproj -c Release -v q -nologo
dotnet build stubs/ControlHead/ControlHead.vbproj -c Release -v q -nologo
revision=${CONTROL_HEAD_REVISION:-Control Head Rev 2.0.0.0 01}
head=$PWD/stubs/ControlHead/bin/Release/net48/ControlHead.exe
nshead=ch-head-$$ nsprog=ch-prog-$$
pids=""
cleanup() {
  for p in $pids; do kill "$p" 2>/dev/null || true; done
  ip netns del "$nshead" 2>/dev/null || true
  ip netns del "$nsprog" 2>/dev/null || true
}
trap cleanup EXIT
namespaces() {
  [ "$(id -u)" = 0 ] || return 1
  ip netns add "$nshead" && ip netns add "$nsprog" &&
  ip link add "chh$$" type veth peer name "chp$$" &&
  ip link set "chh$$" netns "$nshead" && ip link set "chp$$" netns "$nsprog" &&
  ip -n "$nshead" addr add 198.18.0.1/24 dev "chh$$" && ip -n "$nshead" link set "chh$$" up &&
  ip -n "$nsprog" addr add 198.18.0.2/24 dev "chp$$" && ip -n "$nsprog" link set "chp$$" up &&
  ip -n "$nshead" link set lo up && ip -n "$nsprog" link set lo up &&
  ip -n "$nsprog" route add default via 198.18.0.1
} 2>/dev/null
if namespaces; then
  address=198.18.0.1 inhead="ip netns exec $nshead" inprog="ip netns exec $nsprog"
else
  cleanup
  echo "start.sh: network namespaces can't be made here (they need root and ip netns), so the stand-in control" \
    "head runs on 127.0.0.1; the program's connection poll looks for the head as an Ethernet adapter's gateway" \
    "and does not find it there; the Communication menu's own Test, Update and Download items reach it." >&2
  address=127.0.0.1 inhead="" inprog=""
fi
if [ -z "${DISPLAY:-}" ]; then
  fd=$(mktemp)
  Xvfb -displayfd 3 -screen 0 1024x768x24 3>"$fd" >/dev/null 2>&1 & pids="$pids $!"
  while [ ! -s "$fd" ]; do sleep 0.2; done
  export DISPLAY=:$(cat "$fd")
fi
cd 001_project1/src/bin/Release/net48
# Mono maps the program's C:\Messages paths to this folder but does not create it.
mkdir -p "C:/Messages/Logs"
# File.Exists does not map the path of the default lightbar's file, so a link under its literal name
# lets the program find the file that its reads and writes reach.
touch "C:/Messages/Logs/Data.txt"
ln -sfn "C:/Messages/Logs/Data.txt" 'C:\Messages\Logs\Data.txt'
# The control head's address: the program's setting ControlHeadAddress in project1.exe.config.
sed -i "/\"ControlHeadAddress\"/,/<\/value>/s#<value>.*</value>#<value>$address</value>#" project1.exe.config
$inhead mono "$head" "$address" 9760 "$revision" & headpid=$!
pids="$pids $headpid"
# Waits for port 9760 (2620 in hex) to listen in the stand-in's namespace.
until $inhead grep -q ':2620 00000000:0000 0A' /proc/net/tcp; do kill -0 "$headpid"; sleep 0.2; done
$inprog mono project1.exe
