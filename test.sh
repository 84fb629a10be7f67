#!/bin/bash
# Builds JalroLia with its tests and runs them under Mono on a virtual screen, with the PDF printer up.
# Each test class runs in its own process, as the program keeps its state in modules and default forms.
# Arguments, if any, go to the xunit console runner in one run instead (e.g. -method '*.SaveThenNewThenOpen*').
set -e
cd "$(dirname "$0")"
.ci/printer
dotnet build tests/JalroLia.Tests.vbproj -c Release -v q -nologo
export MONO_IOMAP=all
run() { (cd tests/bin/Release/net48 && xvfb-run -a -s "-screen 0 1400x1050x24" mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe JalroLia.Tests.dll -noshadow -parallel none "$@"); }
[ $# -gt 0 ] && { run "$@"; exit; }
status=0
for f in tests/*Tests.vb; do run -class "JalroLia.Tests.$(basename "$f" .vb)" || status=1; done
exit $status
