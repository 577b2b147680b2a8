#!/usr/bin/env bash
# Installs what is needed, builds, and runs the tests under Xvfb with the xunit console runner;
# the last line it prints is 'N passed, N failed'.
set -uo pipefail
cd "$(dirname "$0")/.."
bash setup.sh || { echo "0 passed, 1 failed"; exit 1; }
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
log=$(mktemp)
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
    mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/EasyOrderPrint.Tests.dll -noshadow -noappdomain 2>&1 | grep -v '^ALSA lib' | tee "$log"
status=${PIPESTATUS[0]}
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$log" | tail -1 | tr -dc '0-9 ')
read -r total errors failed skipped <<<"${summary:-0 1 0 0}"
echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"
exit "$status"
