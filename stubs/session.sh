#!/bin/sh
# Runs a command with the serial line stand-in up: stubs/session.sh COMMAND...
# Without a DISPLAY it first starts a headless X server (Xvfb) and a window manager (openbox).
# The command gets TCID_LINE (the folder of ttyProgram and ttyRadio; kept if already set),
# LD_PRELOAD (the serial shim) and MONO_IOMAP=all (for the program's "\file" paths).
set -e
here=$(cd "$(dirname "$0")" && pwd)
export TCID_LINE="${TCID_LINE:-$(mktemp -d /tmp/tcid-line.XXXXXX)}"
"$here/serial-line.sh" "$TCID_LINE"
pids=$(cat "$TCID_LINE/socat.pid")
trap 'kill $pids 2>/dev/null || true' EXIT
if [ -z "$DISPLAY" ]; then
    n=90
    while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
    export DISPLAY=:$n
    echo "session: headless display $DISPLAY" >&2
    Xvfb "$DISPLAY" -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &
    pids="$pids $!"
    while [ ! -e /tmp/.X11-unix/X$n ]; do sleep 0.1; done
    openbox >/dev/null 2>&1 &
    pids="$pids $!"
    sleep 1
fi
export LD_PRELOAD="$TCID_LINE/serial-shim.so" MONO_IOMAP=all
"$@"
