#!/usr/bin/env bash
# Stand-in for the AGF controller on a COM port. Builds, when missing or older than their source,
# the serial cable stand-in (bin/libnomodem.so, preloaded into the program) and the controller
# stand-in (AgfController), then serves a pseudo-terminal linked as FOLDER/PORT, where the program's SerialPort opens
# PORT, and starts a fresh controller each time the program opens the port.
#
#   agf-controller.sh [PORT [FOLDER [COMMAND...]]]     (defaults: COM3 in the current folder)
#
# With a COMMAND, the line is served while the command runs with the library preloaded, and
# ends with it; without one, the line is served until this script is stopped.
set -eu
stubs=$(cd "$(dirname "$0")" && pwd)
port=${1:-COM3}
folder=${2:-.}
shift $(($# < 2 ? $# : 2))
lib=$stubs/bin/libnomodem.so
exe=$stubs/bin/AgfController/AgfController.exe
if [ ! "$lib" -nt "$stubs/nomodem.c" ]; then
    mkdir -p "$stubs/bin"
    gcc -shared -fPIC -O2 -o "$lib" "$stubs/nomodem.c" -ldl
fi
[ "$exe" -nt "$stubs/AgfController/AgfController.vb" ] || dotnet build "$stubs/AgfController" -o "$stubs/bin/AgfController" >&2
mkdir -p "$folder"

serve() {
    trap 'kill $line 2>/dev/null; exit' TERM
    while true; do
        socat pty,raw,echo=0,link="$folder/$port",wait-slave EXEC:"mono $exe" &
        line=$!
        wait $line || true
    done
}

if [ $# -eq 0 ]; then
    serve
fi
serve &
server=$!
trap 'kill $server' EXIT
LD_PRELOAD=$lib "$@"
