#!/usr/bin/env bash
# Builds and starts the program from its output folder under Mono (under xvfb-run when no screen is set).
# --device: the device stand-in answers on COM1 (a socat pty pair, the serialshim preloaded for the program).
# --device --ring SECONDS: the stand-in also calls the program SECONDS after the start.
# --web [VERSION]: the web server stand-in on 127.0.0.1:8080 (its latest version VERSION), logging to web.log.
set -euo pipefail
root="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$root/ZALNOLIA.sln" -v q -nologo >/dev/null
out="$root/ZALNOLIA/bin/Debug/net48"
pids=()
trap 'kill ${pids[@]+"${pids[@]}"} 2>/dev/null || true' EXIT
# Without a screen the program runs under xvfb-run on a free display (:99 or the next one a lock leaves free).
x=()
[ -n "${DISPLAY:-}" ] || x=(xvfb-run -a -s "-screen 0 1280x1024x24")
# Printing goes to CUPS: start it and make the PDF queue (cups-pdf) the default where it can.
if command -v cupsd >/dev/null; then
  lpstat -r 2>/dev/null | grep -q "is running" || { cupsd && sleep 2; } || true
  lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd || true
  lpadmin -d PDF 2>/dev/null || true
fi
cd "$out"
shim=""
while [ $# -gt 0 ]; do
  case "$1" in
  --device)
    shift
    ring=""
    if [ "${1:-}" = --ring ]; then ring="--ring $2"; shift 2; fi
    gcc -shared -fPIC -o serialshim.so "$root/stubs/serialshim/serialshim.c" -ldl
    socat pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=device.pty &
    pids+=($!)
    sleep 1
    mono "$root/stubs/DeviceStandIn/bin/Debug/net48/DeviceStandIn.exe" device.pty device.state $ring >device.log 2>&1 &
    pids+=($!)
    shim="$PWD/serialshim.so";;
  --web)
    shift
    latest=()
    if [ -n "${1:-}" ] && [ "${1#-}" = "$1" ]; then latest=(--latest "$1"); shift; fi
    mono "$root/stubs/WebServerStandIn/bin/Debug/net48/WebServerStandIn.exe" --port 8080 ${latest[@]+"${latest[@]}"} >web.log 2>&1 &
    pids+=($!);;
  *) break;;
  esac
done
${x[@]+"${x[@]}"} env LD_PRELOAD="$shim" MONO_IOMAP=all mono ZALNOLIA.exe "$@"
