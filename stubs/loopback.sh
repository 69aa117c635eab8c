#!/usr/bin/env bash
# Stand-in for a serial device: a loopback plug. Makes a pty at the path given (one that Mono's
# port lists show, e.g. /dev/ttyUSB0) that echoes back every byte it is sent, and builds
# ptyioctl.so beside this script, which the program needs in LD_PRELOAD to open a pty.
# Runs until it is stopped.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
[ $# -eq 1 ] || { echo "usage: $0 /dev/ttyUSB0" >&2; exit 2; }
[ "$here/ptyioctl.so" -nt "$here/ptyioctl.c" ] || gcc -shared -fPIC -o "$here/ptyioctl.so" "$here/ptyioctl.c" -ldl
exec socat "PTY,link=$1,raw,echo=0" EXEC:cat
