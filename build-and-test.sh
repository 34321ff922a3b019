#!/usr/bin/env bash
# Builds the stand-ins, the host, the three add-ins and their tests, then runs the tests under
# Mono and Xvfb, one add-in at a time (each test assembly loads its own Velvoto.dll).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Velvoto.slnx -nologo -v q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
status=0
for n in 001 002 003; do
  out=tests/Tests$n/bin/Debug/net48
  (cd "$out" && xvfb-run -a mono "$runner" Tests$n.dll -parallel none -noshadow) || status=1
done
exit $status
