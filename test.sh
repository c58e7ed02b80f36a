#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual X display.
# Sounds go to ALSA's null device through asound.conf, as on a machine without a sound card.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/BillReminder.Tests.vbproj -nologo -v q -clp:ErrorsOnly\;NoSummary
out=$(mktemp)
export MONO_IOMAP=all ALSA_CONFIG_PATH="$PWD/asound.conf"
set +e
xvfb-run -a -s "-screen 0 1280x1024x24" timeout 1200 mono tests/bin/Debug/net48/BillReminder.Tests.exe "$@" 2>&1 | tee "$out"
rc=${PIPESTATUS[0]}
set -e
summary=$(grep -a -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' "$out" | tail -1)
rm -f "$out"
total=$(echo "$summary" | sed -E 's/Total: ([0-9]*).*/\1/')
failed=$(echo "$summary" | sed -E 's/.*Errors: ([0-9]*), Failed: ([0-9]*)/\1 \2/' | awk '{print $1 + $2}')
echo "${total:-0} $failed" | awk '{printf "%d passed, %d failed\n", $1 - $2, $2}'
exit "$rc"
