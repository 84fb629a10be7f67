#!/bin/bash
# Builds JalroLia with its tests and runs them under Mono on a virtual screen, with the PDF printer up.
set -e
cd "$(dirname "$0")"
.ci/printer
dotnet build tests/JalroLia.Tests.vbproj -c Release -v q -nologo
cd tests/bin/Release/net48
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1400x1050x24" mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe JalroLia.Tests.dll -noshadow -parallel none "$@"
