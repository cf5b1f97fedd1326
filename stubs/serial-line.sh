#!/bin/sh
# Stand-in for the serial cable between the program and the transceiver (not part of the program).
# Usage: stubs/serial-line.sh DIR
# Builds the LD_PRELOAD shim into DIR/serial-shim.so and starts socat with a linked pair of
# pseudo-terminals: DIR/ttyProgram (the program's end) and DIR/ttyRadio (the radio's end).
# socat's pid goes to DIR/socat.pid. Both ends' users run with LD_PRELOAD=DIR/serial-shim.so.
set -e
dir=$(realpath "$1")
mkdir -p "$dir"
gcc -shared -fPIC -O2 -o "$dir/serial-shim.so" "$(dirname "$0")/serial-shim.c" -ldl
rm -f "$dir/ttyProgram" "$dir/ttyRadio"
socat pty,raw,echo=0,link="$dir/ttyProgram" pty,raw,echo=0,link="$dir/ttyRadio" &
echo $! > "$dir/socat.pid"
for i in $(seq 50); do
    [ -e "$dir/ttyProgram" ] && [ -e "$dir/ttyRadio" ] && exit 0
    sleep 0.1
done
echo "serial-line: socat made no pair" >&2
exit 1
