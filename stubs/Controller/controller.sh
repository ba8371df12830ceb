#!/usr/bin/env bash
# Stand-in for the CP-700/CP-310 controller, not the controller: joins a pty to the stand-in.
#
#   controller.sh LINKPATH [--model CP-700|CP-310] [--interlock] [--verbose]
#       builds what is missing or out of date, then runs socat in the foreground: LINKPATH becomes
#       a link to a pty whose other end is the stand-in. Open LINKPATH as the serial port (under
#       mono, with LD_PRELOAD=<this folder>/bin/libptyioctl.so). Killing this process (socat, by
#       exec) ends the stand-in too: it stops when its stdin closes.
#   controller.sh --build
#       only builds bin/ControllerStandIn.exe and bin/libptyioctl.so.
# Nothing goes to stdout; errors go to stderr.
set -euo pipefail

here="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
bin="$here/bin"
exe="$bin/ControllerStandIn.exe"
lib="$bin/libptyioctl.so"

# True when $1 is missing or older than any of the other files.
stale() {
    local target="$1" f
    shift
    [ -e "$target" ] || return 0
    for f in "$@"; do
        [ "$f" -nt "$target" ] && return 0
    done
    return 1
}

build() {
    mkdir -p "$bin"
    # Tests may start several of these at once: one builds, the others wait for it.
    exec 9>"$bin/.build.lock"
    flock 9
    local log
    log="$(mktemp)"
    if stale "$exe" "$here"/*.vb "$here/ControllerStandIn.vbproj" "$here/../../src/ParameterTable.vb"; then
        if ! dotnet build "$here/ControllerStandIn.vbproj" -c Release -nologo >"$log" 2>&1; then
            cat "$log" >&2
            rm -f "$log"
            echo "controller.sh: building the stand-in failed" >&2
            exit 1
        fi
        touch "$exe"
    fi
    if stale "$lib" "$here/ptyioctl.c"; then
        if ! gcc -shared -fPIC -O2 -Wall -o "$lib" "$here/ptyioctl.c" -ldl >"$log" 2>&1; then
            cat "$log" >&2
            rm -f "$log"
            echo "controller.sh: building libptyioctl.so failed" >&2
            exit 1
        fi
    fi
    rm -f "$log"
    exec 9>&-
}

if [ $# -lt 1 ] || [ "$1" = "-h" ] || [ "$1" = "--help" ]; then
    echo "usage: controller.sh LINKPATH [--model CP-700|CP-310] [--interlock] [--verbose] | --build" >&2
    exit 2
fi

if [ "$1" = "--build" ]; then
    build
    exit 0
fi

link="$1"
shift
build

# The stand-in's options go into socat's EXEC string, so they may hold only plain characters.
command="mono $exe"
for arg in "$@"; do
    case "$arg" in
        "" | *[!A-Za-z0-9._-]*) echo "controller.sh: unexpected option: '$arg'" >&2; exit 2 ;;
    esac
    command="$command $arg"
done

# pty side: raw, no echo; ignoreeof keeps socat (and so the stand-in and its state) alive when
# the program closes the port, so it can open it again. EXEC side: a socketpair, which carries
# bytes unchanged (no terminal in between).
rm -f "$link"
exec socat "pty,raw,echo=0,ignoreeof,link=$link" "EXEC:$command"
