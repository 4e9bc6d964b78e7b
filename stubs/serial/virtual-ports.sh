#!/usr/bin/env bash
# Stand-in for serial hardware. socat makes two virtual ports, /dev/ttyUSB0 and /dev/ttyUSB1 (where
# SerialPort.GetPortNames finds them), whose peer ends are /tmp/peer0 and /tmp/peer1: what is written
# into a peer end arrives at its port, and the other way round. Then it runs the given command with
# ptyserial.so preloaded, so that Mono can open the ports, and ends the ports when the command ends.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
[ -f "$here/ptyserial.so" ] || gcc -shared -fPIC -o "$here/ptyserial.so" "$here/ptyserial.c" -ldl
pids=""
trap 'kill $pids 2>/dev/null' EXIT
for n in 0 1; do
    rm -f /dev/ttyUSB$n /tmp/peer$n
    socat pty,raw,echo=0,link=/dev/ttyUSB$n pty,raw,echo=0,link=/tmp/peer$n &
    pids="$pids $!"
done
for n in 0 1; do
    while [ ! -e /dev/ttyUSB$n ] || [ ! -e /tmp/peer$n ]; do sleep 0.1; done
done
LD_PRELOAD="$here/ptyserial.so" "$@"
