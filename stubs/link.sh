#!/usr/bin/env bash
# Usage: stubs/link.sh COMMAND [ARGS...]
# Makes a serial link on this machine and runs COMMAND against it. The device on
# the other end is a STAND-IN (stubs/Device), not the real Eletronic Foot firmware.
#   - builds the stand-in (into stubs/bin/Device) and a tiny LD_PRELOAD shim;
#   - socat joins two ptys: /tmp/eletronicfoot-device <-> /tmp/eletronicfoot-port;
#   - the stand-in plays the device on /tmp/eletronicfoot-device;
#   - COMMAND runs with LD_PRELOAD=<shim> and MONO_IOMAP=all and opens
#     /tmp/eletronicfoot-port; its exit code is returned and socat and the
#     stand-in are stopped on exit.
set -euo pipefail
here="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
dev_link=/tmp/eletronicfoot-device
port_link=/tmp/eletronicfoot-port
[ $# -ge 1 ] || { echo "usage: $0 COMMAND [ARGS...]" >&2; exit 2; }

if [ ! -f "$here/bin/Device/Device.exe" ] || [ -n "$(find "$here/Device" -newer "$here/bin/Device/Device.exe" \( -name '*.vb' -o -name '*.vbproj' \) -print -quit)" ]; then
  dotnet build "$here/Device/Device.vbproj" -c Release -o "$here/bin/Device" -nologo -v q >/dev/null \
    || { echo "link.sh: building the device stand-in failed" >&2; exit 1; }
fi

# Mono 6.8's SerialPort.Open() calls the modem-line ioctls (TIOCMGET/TIOCMSET/
# TIOCMBIS/TIOCMBIC), which a pty rejects ("Inappropriate ioctl for device").
# This shim makes just those succeed on such an error (TIOCMGET reports 0).
shim="$here/bin/ptyshim.so"
if [ ! -f "$shim" ] || [ "$0" -nt "$shim" ]; then
  mkdir -p "$here/bin"
  src="$(mktemp --suffix=.c)"
  cat > "$src" <<'EOC'
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdarg.h>
#include <sys/ioctl.h>
int ioctl(int fd, unsigned long req, ...) {
    static int (*real)(int, unsigned long, ...);
    va_list ap; va_start(ap, req); void *arg = va_arg(ap, void *); va_end(ap);
    if (!real) real = (int (*)(int, unsigned long, ...))dlsym(RTLD_NEXT, "ioctl");
    int r = real(fd, req, arg);
    if (r == -1 && (errno == ENOTTY || errno == EINVAL) &&
        (req == TIOCMGET || req == TIOCMSET || req == TIOCMBIS || req == TIOCMBIC)) {
        if (req == TIOCMGET && arg) *(int *)arg = 0;
        errno = 0; return 0;
    }
    return r;
}
EOC
  cc -shared -fPIC -O2 -o "$shim" "$src" -ldl; rm -f "$src"
fi

pids=()
cleanup() { for p in "${pids[@]}"; do kill "$p" 2>/dev/null || true; done; wait 2>/dev/null || true; }
trap cleanup EXIT
trap 'exit 130' INT TERM

socat pty,raw,echo=0,link=$dev_link pty,raw,echo=0,link=$port_link & pids+=($!)
for _ in $(seq 100); do [ -e $dev_link ] && [ -e $port_link ] && break; sleep 0.05; done
[ -e $dev_link ] && [ -e $port_link ] || { echo "link.sh: socat made no ptys" >&2; exit 1; }

LD_PRELOAD="$shim" mono "$here/bin/Device/Device.exe" $dev_link & pids+=($!)

export LD_PRELOAD="$shim" MONO_IOMAP=all
set +e
"$@"
exit $?
