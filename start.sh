#!/usr/bin/env bash
# Starts the program with all it needs: the services, then BrideMex under Mono, on $DISPLAY or
# under Xvfb when there is no display, with the openbox window manager: the screens move from box
# to box with SendKeys, which needs an active window, and without a window manager there is none.
set -euo pipefail
cd "$(dirname "$0")"
bash services.sh
dotnet build src/BrideMex.vbproj -nologo -v q -o /tmp/bridemex-run/app
cd /tmp/bridemex-run/app
# The program writes and reads dates as dd/MM/yyyy: it runs in the culture it was written for.
export LANG=en_GB.UTF-8
if [ -n "${DISPLAY:-}" ]; then exec mono BrideMex.exe; else exec xvfb-run -a -s "-screen 0 1280x800x24" sh -c 'openbox & exec mono BrideMex.exe'; fi
