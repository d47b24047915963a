#!/usr/bin/env bash
# Installs what is missing (Mono, Xvfb), builds the program and its tests, runs the tests and
# prints "N passed, N failed" last. Run from anywhere: bash tests/run.sh
set -u
cd "$(dirname "$0")/.."
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null; then
  apt-get update -q >/dev/null && DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete xvfb xauth >/dev/null || exit 1
fi
dotnet build tests/DataTrackingApp.Tests.vbproj -v q -nologo || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
log=$(mktemp)
xvfb-run -a env MONO_IOMAP=all mono "$runner" tests/bin/Debug/net48/DataTrackingApp.Tests.dll -parallel none 2>&1 | tee "$log"
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$log" | tail -n 1)
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
read -r total errors failed skipped <<<"$(echo "$summary" | tr -cs '0-9' ' ')"
echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"
[ "$total" -gt 0 ] && [ $((errors + failed)) -eq 0 ]
