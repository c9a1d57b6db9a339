#!/usr/bin/env bash
# Starts USBEye under Mono on the caller's X display with the stand-ins of this
# folder: libuser32.so for FlashWindow, a pty linked as /dev/ttyACM0 for the
# sensor (its DSR line read from $USBEYE_DSR_FILE by libsensorport.so), and an
# ALSA configuration that writes every sound into $USBEYE_SOUND_FILE.
# Usage: bash stubs/start.sh [/test] [/?]
#    or: bash stubs/start.sh -- COMMAND...   (runs COMMAND with the stand-ins, as the tests do)
set -eu
stubs="$(cd "$(dirname "$0")" && pwd)"
root="$(dirname "$stubs")"
exe="$root/src/bin/Debug/net48/USBEye.exe"

mkdir -p "$stubs/bin"
[ "$stubs/bin/libuser32.so" -nt "$stubs/user32.c" ] || cc -shared -fPIC -O2 -o "$stubs/bin/libuser32.so" "$stubs/user32.c"
[ "$stubs/bin/libsensorport.so" -nt "$stubs/sensorport.c" ] || cc -shared -fPIC -O2 -o "$stubs/bin/libsensorport.so" "$stubs/sensorport.c" -ldl

export USBEYE_DSR_FILE="${USBEYE_DSR_FILE:-$stubs/bin/dsr}"
export USBEYE_SOUND_FILE="${USBEYE_SOUND_FILE:-$stubs/bin/sound.raw}"
[ -f "$USBEYE_DSR_FILE" ] || echo 0 > "$USBEYE_DSR_FILE"
echo "pcm.!default { type plug; slave.pcm { type file; slave.pcm { type null } file \"$USBEYE_SOUND_FILE\" format \"raw\" } }" > "$stubs/bin/asound.conf"
export ALSA_CONFIG_PATH="$stubs/bin/asound.conf"
export LD_LIBRARY_PATH="$stubs/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export LD_PRELOAD="$stubs/bin/libsensorport.so"
export MONO_IOMAP=all

if [ ! -e /dev/ttyACM0 ]; then
    rm -f /dev/ttyACM0
    socat pty,raw,echo=0,link=/dev/ttyACM0 pty,raw,echo=0,link="$stubs/bin/sensor" &
    socat_pid=$!
    trap 'kill $socat_pid 2>/dev/null' EXIT
    for _ in $(seq 50); do [ -e /dev/ttyACM0 ] && break; sleep 0.1; done
fi

if [ "${1:-}" = "--" ]; then
    shift
    "$@"
else
    [ -f "$exe" ] || dotnet build "$root/src/USBEye.vbproj" >&2
    mono "$exe" "$@"
fi
