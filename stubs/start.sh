#!/usr/bin/env bash
# Starts CP700Tool with the stand-in for the CP-700/CP-310 controller (not the controller) on COM1.
#
#   stubs/start.sh [--model CP-700|CP-310] [--interlock] [--verbose]
#
# Builds src/CP700Tool.vbproj (Debug) and the stand-in, links COM1 in the program's build folder
# (its working folder, where StageParam.ini is) to the stand-in through a pty, and runs the
# program there under mono, in Xvfb when there is no DISPLAY. The options go to the stand-in.
# When the program ends, or this script is stopped, the stand-in is stopped too.
set -euo pipefail

root="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
controller="$root/stubs/Controller"
config=Debug
out="$root/src/bin/$config/net48"
link="$out/COM1"

log="$(mktemp)"
if ! dotnet build "$root/src/CP700Tool.vbproj" -c "$config" -nologo >"$log" 2>&1; then
    cat "$log" >&2
    rm -f "$log"
    echo "start.sh: building CP700Tool failed" >&2
    exit 1
fi
rm -f "$log"
"$controller/controller.sh" --build

controller_pid=""
app_pid=""
stop_all() {
    trap - EXIT INT TERM HUP
    if [ -n "$app_pid" ]; then kill -- "-$app_pid" 2>/dev/null || true; fi
    if [ -n "$controller_pid" ]; then
        kill "$controller_pid" 2>/dev/null || true
        wait "$controller_pid" 2>/dev/null || true
    fi
}
trap stop_all EXIT
trap 'exit 143' INT TERM HUP

"$controller/controller.sh" "$link" "$@" &
controller_pid=$!

for _ in $(seq 1 200); do
    [ -e "$link" ] && break
    if ! kill -0 "$controller_pid" 2>/dev/null; then
        echo "start.sh: the controller stand-in did not start" >&2
        exit 1
    fi
    sleep 0.1
done
if [ ! -e "$link" ]; then
    echo "start.sh: $link did not appear" >&2
    exit 1
fi

cd "$out"
run=(env "LD_PRELOAD=$controller/bin/libptyioctl.so" MONO_IOMAP=all mono CP700Tool.exe)
if [ -z "${DISPLAY:-}" ]; then
    run=(xvfb-run -a "${run[@]}")
fi
# In a process group of its own, so that stopping this script can stop all of it (xvfb-run, Xvfb,
# mono); waiting in the background lets the traps run at once.
setsid "${run[@]}" &
app_pid=$!
status=0
wait "$app_pid" || status=$?
app_pid=""
exit "$status"
