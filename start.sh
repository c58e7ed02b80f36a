#!/usr/bin/env bash
# Builds Bill Reminder and starts it under Mono on the current X display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/BillReminder.vbproj -c Release -nologo -v q -clp:ErrorsOnly\;NoSummary
out=src/bin/Release/net48
# Mono gives other copies of a program the name of the runtime's file, so the runtime is started
# under the program's own name for frmMain's one-copy check to find a copy already running.
cp -u "$(readlink -f "$(command -v mono)")" "$out/BillReminder"
export MONO_IOMAP=all
# Without a sound card Mono's player waits for ever: ALSA then plays into its null device.
[ -e /dev/snd ] || export ALSA_CONFIG_PATH="$PWD/asound.conf"
exec "$out/BillReminder" "$out/BillReminder.exe"
