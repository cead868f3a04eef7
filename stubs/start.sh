#!/usr/bin/env bash
# Starts the program here: builds it when a source is newer than Ixrinia.exe, starts the gage
# stand-in (gages 0 and 1:585 unless others are given, e.g. `bash stubs/start.sh 0 2:285 5`) and runs
# Ixrinia.exe under Mono through the stand-in's cable, on $DISPLAY or else on a virtual display.
# The stand-in stops when the program ends.
cd "$(dirname "$0")/.."
exe=Ixrinia/bin/Debug/net48/Ixrinia.exe
if [ ! -f "$exe" ] || [ -n "$(find DormeRex TransducerDisplayControl Ixrinia stubs/OutsideControls stubs/AutoUpdate -name '*.vb*' -newer "$exe" | head -1)" ]; then
    dotnet build Ixrinia.slnx -v q -nologo -clp:NoSummary || exit 1
fi
env=$(bash stubs/gage.sh start "$@") || exit 1
eval "$env"
trap 'bash stubs/gage.sh stop' EXIT
if [ -n "${DISPLAY:-}" ]; then mono "$exe"; else xvfb-run -a mono "$exe"; fi
