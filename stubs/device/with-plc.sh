#!/usr/bin/env bash
# Part of the PLC stand-in: runs a command (the program, or its tests) with the stand-in PLC on
# the far end of a pseudo-terminal pair that socat makes, a fake sysfs USB entry for it
# (USB_SYSFS_ROOT) and the pty shim preloaded. Everything it started ends with the command.
# Usage: stubs/device/with-plc.sh [--program FILE] COMMAND [ARGS...]
#   --program FILE  the stand-in loads FILE and runs it at once, as a PLC does at power-up.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
plc="mono $here/bin/Debug/net48/PLC.exe"
if [ "${1:-}" = "--program" ]; then plc="$plc $(cd "$(dirname "$2")" && pwd)/$(basename "$2")"; shift 2; fi
work=$(mktemp -d)
trap 'kill $(jobs -p) 2>/dev/null; wait 2>/dev/null; rm -rf "$work"' EXIT
gcc -shared -fPIC -o "$work/ptyshim.so" "$here/ptyshim.c" -ldl
socat PTY,link="$work/tty",raw,echo=0 EXEC:"$plc" &
for _ in $(seq 50); do [ -e "$work/tty" ] && break; sleep 0.1; done
device="$work/sysfs/1-1"
mkdir -p "$device/1-1:1.0/tty/ttyACM0"
echo 0683 > "$device/idVendor"
echo 1590 > "$device/idProduct"
echo "PRIBERO PLC" > "$device/product"
echo "DEVNAME=$(readlink -f "$work/tty")" > "$device/1-1:1.0/tty/ttyACM0/uevent"
USB_SYSFS_ROOT="$work/sysfs" LD_PRELOAD="$work/ptyshim.so" MONO_HELP_VIEWER="${MONO_HELP_VIEWER:-xchm}" MONO_IOMAP="${MONO_IOMAP:-all}" "$@"
