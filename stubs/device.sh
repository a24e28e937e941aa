#!/bin/sh
# Stand-in for the programmable device, which is not here: socat makes a pseudo-terminal at
# $DEVICE_PORT for the program to open as its serial port, and shows every byte the device
# receives, here and in $DEVICE_LOG. It runs the command given with ptyioctl.so (see
# ptyioctl.c) preloaded, and stops the device when the command ends.
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
gcc -shared -fPIC -o "$stubs/ptyioctl.so" "$stubs/ptyioctl.c" -ldl
export DEVICE_PORT="${DEVICE_PORT:-/tmp/ttyTorralinP3}" DEVICE_LOG="${DEVICE_LOG:-/tmp/ttyTorralinP3.log}"
: > "$DEVICE_LOG"
socat -u pty,link="$DEVICE_PORT",raw,echo=0 SYSTEM:"tee -a '$DEVICE_LOG'" &
device=$!
trap 'kill $device' EXIT
while [ ! -e "$DEVICE_PORT" ]; do sleep 0.1; done
LD_PRELOAD="$stubs/ptyioctl.so" "$@"
