#!/usr/bin/env bash
# Builds everything and runs the tests against the PLC stand-in, on the display in DISPLAY (with a
# window manager, so that the forms can be active and take keys). Ends with "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build PRIBERO.slnx -v q -nologo || exit 1
viewer=$(mktemp -d)/viewer
printf '#!/bin/sh\necho "$@" > "$0.opened"\n' > "$viewer"; chmod +x "$viewer"
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.22.0/tools/nunit3-console.exe"
MONO_HELP_VIEWER="$viewer" MONO_IOMAP=all stubs/device/with-plc.sh mono "$runner" tests/bin/Debug/net48/PRIBERO.Tests.dll \
    --inprocess --noresult --labels=Before "$@" | tee /tmp/pribero-tests.log
status=${PIPESTATUS[0]}
sed -n 's/.*Test Count: [0-9]*, Passed: \([0-9]*\), Failed: \([0-9]*\).*/\1 passed, \2 failed/p' /tmp/pribero-tests.log
exit "$status"
