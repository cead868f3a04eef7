#!/usr/bin/env bash
# Starts or stops the gage stand-in on a pty pair, in place of the serial cable and the gages.
#
#   bash stubs/gage.sh start [ADDRESS[:MODEL]...]   default: 0 1:585 (model 555 unless given;
#                                                   585, 285 and 288 also measure conductivity)
#                                                   ADDRESS:MODEL:boot: a gage in its boot loader
#   bash stubs/gage.sh stop
#
# start builds what is missing (stubs/cable/libptycable.so and stubs/ftd2xx/libftd2xx.so with gcc,
# stubs/GageStandIn with dotnet build), makes a socat pty pair, links the program's end as
# ${GAGE_LINK:-/dev/ttyUSB7} (Mono's SerialPort.GetPortNames lists /dev/ttyUSB*), runs the stand-in
# on the other end in the background (its log: $run/standin.log) and waits until the link is there.
#
# A program (or the tests) uses the cable with this environment, which start also prints:
#   LD_PRELOAD=<repo>/stubs/cable/libptycable.so   lets Mono's SerialPort open the pty
#   LD_LIBRARY_PATH=<repo>/stubs/ftd2xx            libftd2xx.so answers modUSBCOMM's "ftd2xx.dll"
#   GAGE_LINK=/dev/ttyUSB7                         the port; libftd2xx.so and the tests read it too
#   GAGE_ADDRESSES="0 1:585"                       the gages, read by the tests
#   LANG=en_US.UTF-8 MONO_IOMAP=all                as for every run under Mono here
set -e
here=$(cd "$(dirname "$0")" && pwd)
link=${GAGE_LINK:-/dev/ttyUSB7}
run=/tmp/gage-standin$(echo "$link" | tr / _)
exe=$here/GageStandIn/bin/Debug/net48/GageStandIn.exe

# Ends the socat and stand-in recorded at start (checked by name, in case an id was reused) and
# waits for them, so that the old socat does not remove a new link on its way out.
stop() {
    if [ -f "$run/pids" ]; then
        for pid in $(cat "$run/pids"); do
            if grep -qaE "socat|GageStandIn" "/proc/$pid/cmdline" 2>/dev/null; then
                kill "$pid" 2>/dev/null || true
                for _ in $(seq 50); do [ -d "/proc/$pid" ] || break; sleep 0.1; done
            fi
        done
        rm -f "$run/pids"
    fi
    if [ -L "$link" ]; then rm -f "$link"; fi
    rm -f "$run/gage"
}

build() {
    for lib in cable/ptycable ftd2xx/ftd2xx; do
        dir=$here/$(dirname $lib)
        so=$dir/lib$(basename $lib).so
        [ "$so" -nt "$here/$lib.c" ] || gcc -shared -fPIC -O2 -o "$so" "$here/$lib.c" -ldl
    done
    if [ ! -f "$exe" ] || [ "$here/GageStandIn/GageStandIn.vb" -nt "$exe" ]; then
        dotnet build -v q -nologo -clp:NoSummary "$here/GageStandIn/GageStandIn.vbproj" >&2
    fi
}

case "$1" in
start)
    shift
    [ $# -gt 0 ] || set -- 0 1:585
    build
    stop
    mkdir -p "$run"
    socat pty,raw,echo=0,link="$link" pty,raw,echo=0,link="$run/gage" </dev/null >"$run/socat.log" 2>&1 &
    echo $! >"$run/pids"
    for _ in $(seq 50); do [ -e "$link" ] && [ -e "$run/gage" ] && break; sleep 0.1; done
    [ -e "$link" ] || { echo "gage.sh: socat made no $link (see $run/socat.log)" >&2; stop; exit 1; }
    mono "$exe" "$run/gage" "$@" </dev/null >"$run/standin.log" 2>&1 &
    echo $! >>"$run/pids"
    for _ in $(seq 100); do grep -q "^gages" "$run/standin.log" 2>/dev/null && break; sleep 0.1; done
    grep -q "^gages" "$run/standin.log" || { echo "gage.sh: the stand-in did not start (see $run/standin.log)" >&2; stop; exit 1; }
    echo "export LD_PRELOAD=$here/cable/libptycable.so LD_LIBRARY_PATH=$here/ftd2xx${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH} GAGE_LINK=$link GAGE_ADDRESSES=\"$*\" LANG=en_US.UTF-8 MONO_IOMAP=all"
    ;;
stop)
    stop
    ;;
*)
    echo "usage: bash $0 start [ADDRESS[:MODEL]...] | stop" >&2
    exit 2
    ;;
esac
