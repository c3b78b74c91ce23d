#!/bin/bash
# Builds the program and its tests, starts the license server stand-in (TCP and UDP) beside them,
# and runs the tests under Xvfb.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/Install.Tests.vbproj -nologo -v q
bin=tests/bin/Debug/net48
export MONO_IOMAP=all
(cd $bin && PORT_TYPE=udp exec mono SSTLM.exe >/dev/null) &
trap "kill $!" EXIT
sleep 1
runner=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
xvfb-run -a mono "$runner" $bin/Install.Tests.dll -parallel none
