#!/usr/bin/env bash
# Builds the stand-ins, the host, the three add-ins and their tests, then runs the tests under
# Mono and Xvfb, one add-in at a time (each test assembly loads its own Velvoto.dll). The runner
# starts in the test assembly's folder, where the build copied the add-in's data folder.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
# The add-ins log errors into these folders; on Windows their installation makes them.
mkdir -p ~/.config/Garnolio ~/.config/Chiroredactie
dotnet build Velvoto.slnx -nologo -v q
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
log=$(mktemp)
status=0
for n in 001 002 003; do
  xvfb-run -a mono "$runner" tests/Tests$n/bin/Debug/net48/Tests$n.dll -parallel none -noshadow 2>&1 | tee -a "$log" || status=1
done
awk '/Total: [0-9]+, Errors/ { gsub(",", ""); t += $3; f += $5 + $7 } END { printf "%d passed, %d failed\n", t - f, f }' "$log"
exit $status
