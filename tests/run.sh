#!/usr/bin/env bash
# Builds USBEye and runs its tests under Mono with the stand-ins of stubs/. Without an X display
# it starts Xvfb with a window manager (openbox) and a tray (trayer) for the run.
set -eu
root="$(cd "$(dirname "$0")/.." && pwd)"
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:97
    Xvfb "$DISPLAY" -screen 0 1024x768x24 >/dev/null 2>&1 &
    trap 'kill $(jobs -p) 2>/dev/null; wait' EXIT
    for _ in $(seq 50); do xdpyinfo >/dev/null 2>&1 && break; sleep 0.1; done
    openbox >/dev/null 2>&1 &
    trayer --edge bottom >/dev/null 2>&1 &
    sleep 1
fi
# Without CAP_SYS_ADMIN, root too is refused a port that another program holds for its own use.
setpriv --inh-caps=-sys_admin --bounding-set=-sys_admin bash "$root/stubs/start.sh" -- dotnet test "$root/tests/USBEye.Tests" "$@"
