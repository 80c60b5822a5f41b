#!/usr/bin/env bash
# ./run.sh test  builds the program, the stand-ins and the tests, starts Xvfb and a pty pair, runs every test.
# ./run.sh start builds, starts the stand-in head and the serial line /tmp/ptz, and opens the window.
set -euo pipefail
cd "$(dirname "$0")"
root=$PWD
export LD_LIBRARY_PATH="$root/build${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
pids=()
trap 'kill "${pids[@]}" 2>/dev/null; wait' EXIT

build() {
  mkdir -p build
  gcc -shared -fPIC -o build/libwinmm.so stubs/winmm.c
  gcc -shared -fPIC -o build/libptyshim.so stubs/ptyshim.c -ldl
  dotnet build -nologo -v q stubs/head/head.vbproj
  dotnet build -nologo -v q src/part.vbproj
}

# A display for the window: Xvfb when there is none.
display() {
  if [ -z "${DISPLAY:-}" ]; then
    rm -f build/display
    Xvfb -displayfd 3 -nolisten tcp 3>build/display 2>/dev/null &
    pids+=($!)
    while [ ! -s build/display ]; do sleep 0.1; done
    export DISPLAY=":$(cat build/display)"
  fi
}

# socat pty,link=$1 with the far end $2; waits for the pty to be there.
line() {
  socat "pty,link=$1,raw,echo=0" "$2" &
  pids+=($!)
  while [ ! -e "$1" ]; do sleep 0.1; done
}

case "${1:-}" in
  test)
    build
    display
    line build/ptyA "pty,link=$root/build/ptyB,raw,echo=0"
    while [ ! -e build/ptyB ]; do sleep 0.1; done
    PTZ_PTY_A="$root/build/ptyA" PTZ_PTY_B="$root/build/ptyB" LD_PRELOAD="$root/build/libptyshim.so" \
      dotnet test -nologo tests/tests.vbproj
    ;;
  start)
    build
    display
    mono stubs/head/bin/Debug/net48/head.exe 6000 &
    pids+=($!)
    line /tmp/ptz udp:127.0.0.1:6000
    LD_PRELOAD="$root/build/libptyshim.so" mono src/bin/Debug/net48/part.exe
    ;;
  *)
    echo "usage: $0 test|start" >&2
    exit 2
    ;;
esac
