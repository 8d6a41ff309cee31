#!/usr/bin/env bash
# Starts IxraTec: its services (servicios.sh), a build when there is none, then the program, under
# xvfb-run when there is no display.
cd "$(dirname "$0")"
. ./servicios.sh
[ -f src/bin/Debug/net48/IxraTec.exe ] || dotnet build src/IxraTec.vbproj -v q || exit 1
cd src/bin/Debug/net48
if [ -n "$DISPLAY" ]; then exec mono IxraTec.exe; fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono IxraTec.exe
