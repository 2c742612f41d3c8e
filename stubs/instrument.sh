#!/usr/bin/env bash
# Stand-in for the instrument and the serial cable to it, neither of which this machine has.
# Usage: stubs/instrument.sh COMMAND [ARG...]
# It serves a serial line with socat as a pseudo-terminal whose program end is linked at
# /dev/ttyUSB-instrument, and listens on 127.0.0.1:9221 for the Ethernet link. On both it appends
# every line it receives to the log $INSTRUMENT_LOG (default /tmp/instrument.log) and answers a line
# that ends in "?" by sending it back. It then runs COMMAND with the modem-line preload
# (modemlines.c) and with CP2110_PORTS naming the line, and stops when COMMAND ends.
here=$(cd "$(dirname "$0")" && pwd)
export INSTRUMENT_LOG=${INSTRUMENT_LOG:-/tmp/instrument.log}
line=/dev/ttyUSB-instrument

if [ "$1" = --answer ]; then
    while IFS= read -r text; do
        text=${text%$'\r'}
        printf '%s\n' "$text" >> "$INSTRUMENT_LOG"
        case $text in *\?) printf '%s\n' "$text" ;; esac
    done
    exit 0
fi

mkdir -p "$here/bin"
gcc -shared -fPIC -O2 -o "$here/bin/modemlines.so" "$here/modemlines.c" -ldl || exit 1
socat PTY,link=$line,raw,echo=0 EXEC:"$here/instrument.sh --answer" &
serial=$!
socat TCP-LISTEN:9221,bind=127.0.0.1,reuseaddr,fork EXEC:"$here/instrument.sh --answer" &
network=$!
trap 'kill $serial $network 2>/dev/null; wait' EXIT
for try in $(seq 50); do
    [ -e $line ] && (exec 3<>/dev/tcp/127.0.0.1/9221) 2>/dev/null && break
    sleep 0.1
done

LD_PRELOAD="$here/bin/modemlines.so" CP2110_PORTS=$line "$@"
