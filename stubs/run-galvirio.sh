#!/usr/bin/env bash
# Starts GalviRio as its users run it, with the stand-ins it talks to on this machine (servers
# first): the SIP2/PatronIO circulation server, the mail sink and the web/update server, the PDF
# printer, and ShutDown on PATH. Build first (see README). Extra arguments go to xvfb-run's
# server, e.g. -s "-screen 0 1280x1024x24". The stand-ins stop when GalviRio exits.
set -u
root=$(cd "$(dirname "$0")/.." && pwd)
bin="$root/GalviRio/src/bin/Debug"
data=/GalviRio
mkdir -p "$data/Mail" "$data/UpdateServer/HDUnknown"
pgrep -x cupsd >/dev/null || cupsd
lpstat -d 2>/dev/null | grep -q PDF || { lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null; lpadmin -d PDF; }
mono "$root/stubs/Sip2Server/bin/Debug/Sip2Server.exe" 6001 6002 > "$data/Sip2Server.log" 2>&1 &
mono "$root/stubs/SmtpSink/bin/Debug/SmtpSink.exe" 2525 "$data/Mail" > "$data/SmtpSink.log" 2>&1 &
mono "$root/stubs/WebStandIn/bin/Debug/WebStandIn.exe" 8081 "$data/UpdateServer" "$data/WebLog.txt" > "$data/WebStandIn.log" 2>&1 &
trap 'kill $(jobs -p) 2>/dev/null' EXIT
# First run: the circulation server and the mail server of this machine.
[ -f "$data/GalviRio.ini" ] || printf '[Database]\nIPaddress=127.0.0.1\nPort=6001\nILS=0\nSIPTimeOut=5\n\n[Email]\nEmailServer=127.0.0.1\nEmailPort=2525\n' > "$data/GalviRio.ini"
# The web services, the update server and the report mail server of this machine.
sed -i -e 's#https://escon.iii.com/#http://127.0.0.1:6002/#' \
  -e 's#http://www.selfcheck-service.example/#http://127.0.0.1:8081/#' \
  -e 's#<value>smtpout.secureserver.net</value>#<value>127.0.0.1</value>#' \
  -e 's#<value>80</value>#<value>2525</value>#; s#<value>3535</value>#<value>2525</value>#' \
  -e 's#http://[^<]*/galvirio/updates/#http://127.0.0.1:8081/#' "$bin/GalviRio.exe.config"
export PATH="$root/stubs/bin:$PATH" MONO_IOMAP=all
sleep 2
# On a desktop (DISPLAY set) it shows there, else on a virtual screen with a window manager
# (openbox, if installed): without one, Mono's forms do not get the keyboard after a click.
cd "$bin"
# The stand-ins stay up while GalviRio or the updater runs (a restart or an update starts a new one).
run='mono GalviRio.exe; while pgrep -f "^[^ ]*mono[^ ]* .*GalviRio[.]exe" >/dev/null; do sleep 2; done'
if [ -n "${DISPLAY:-}" ]; then bash -c "$run"; exit; fi
xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" "$@" bash -c "{ command -v openbox >/dev/null && openbox & } ; $run"

