#!/bin/bash
# Builds JalroLia and starts it under Mono, from its own folder, with the PDF printer up.
# Uses $DISPLAY when set, else a virtual screen (xvfb-run).
set -e
cd "$(dirname "$0")"
.ci/printer
dotnet build src/JalroLia.vbproj -c Release -v q -nologo
cd src/bin/Release/net48
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono JalroLia.exe; else exec xvfb-run -a -s "-screen 0 1400x1050x24" mono JalroLia.exe; fi
