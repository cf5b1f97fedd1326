#!/bin/sh
# Starts the program with the serial line and the radio stand-ins: ./start.sh
# The program's port is /tmp/tcid5109110/ttyProgram; the radio stand-in reads typed lines here.
set -e
cd "$(dirname "$0")"
dotnet build src -nologo -v q
dotnet build stubs/radio -nologo -v q
export TCID_LINE=/tmp/tcid5109110
exec stubs/session.sh sh -c '
    mono src/bin/Debug/net48/TCID5109110.exe &
    program=$!
    echo "In the program, type $TCID_LINE/ttyProgram into Port and press Open."
    mono stubs/radio/bin/Debug/net48/Radio.exe "$TCID_LINE/ttyRadio"
    kill $program 2>/dev/null || true'
