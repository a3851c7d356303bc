#!/usr/bin/env bash
# Starts or stops the tester's stand-in: socat joins the program's port (PT5040_PORT, default
# /dev/ttyUSB0) to a second pseudo-terminal on which stubs/PT5040 answers as a PT5040.
#   bash stubs/device.sh start   builds what is missing or older than its source, starts both, prints LD_PRELOAD=... for
#                                the program (stubs/ptyserial makes the pty act as a serial port)
#   bash stubs/device.sh stop
# Pids and logs go to PT5040_STATE (default /tmp/pt5040); pt5040.log holds every received line.
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${PT5040_PORT:-/dev/ttyUSB0}
state=${PT5040_STATE:-/tmp/pt5040}
exe=$here/PT5040/bin/Release/net48/PT5040.exe
lib=$here/ptyserial/libptyserial.so

stop() {
    for name in pt5040 socat; do
        if [ -f "$state/$name.pid" ]; then
            kill "$(cat "$state/$name.pid")" 2>/dev/null || true
            rm -f "$state/$name.pid"
        fi
    done
}

waitfor() {
    for _ in $(seq 100); do
        [ -e "$1" ] && return 0
        sleep 0.1
    done
    echo "device.sh: $1 did not appear" >&2
    return 1
}

case "$1" in
start)
    [ "$exe" -nt "$here/PT5040/PT5040.vb" ] || dotnet build -c Release "$here/PT5040/PT5040.vbproj" >&2
    [ "$lib" -nt "$here/ptyserial/ptyserial.c" ] || gcc -shared -fPIC -O2 -o "$lib" "$here/ptyserial/ptyserial.c" -ldl -pthread
    stop
    mkdir -p "$state"
    nohup socat pty,link="$port",raw,echo=0 pty,link="$state/tty",raw,echo=0 \
        </dev/null >"$state/socat.log" 2>&1 &
    echo $! >"$state/socat.pid"
    waitfor "$state/tty"
    nohup mono "$exe" "$state/tty" </dev/null >/dev/null 2>"$state/pt5040.log" &
    echo $! >"$state/pt5040.pid"
    waitfor "$port"
    # ready once the stand-in holds its end open
    tty=$(readlink -f "$state/tty")
    for _ in $(seq 100); do
        ls -l "/proc/$(cat "$state/pt5040.pid")/fd" 2>/dev/null | grep -q "$tty" && break
        sleep 0.1
    done
    echo "LD_PRELOAD=$lib"
    ;;
stop)
    stop
    ;;
*)
    echo "usage: bash $0 start|stop" >&2
    exit 2
    ;;
esac
