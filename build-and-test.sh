#!/usr/bin/env bash
# Builds the stand-ins, the host, the three add-ins and their tests, then runs the tests under
# Mono and Xvfb, one add-in at a time (each test assembly loads its own Velvoto.dll), from the
# add-in's output folder, where it finds its data folder.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
# The add-ins log errors into these folders; on Windows their installation makes them.
mkdir -p ~/.config/Garnolio ~/.config/Chiroredactie
dotnet build Velvoto.slnx -nologo -v q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
root=$PWD
status=0
for n in 001 002 003; do
  (cd ${n}_Velvoto/src/bin/Debug/net48 && xvfb-run -a mono "$runner" "$root/tests/Tests$n/bin/Debug/net48/Tests$n.dll" -parallel none -noshadow) || status=1
done
exit $status
