#!/usr/bin/env bash
# Builds BitRFM and runs its tests under Mono: prepares the host (scripts/host-setup.sh), runs
# `dotnet test` on an X display (Xvfb when none is set) with a scratch HOME, so the tests' registry
# and files stay apart from the user's, and prints the counts as "N passed, N failed".
set -uo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
bash "$ROOT/scripts/host-setup.sh" || exit 1
RFM_STATE=${RFM_STATE:-/var/tmp/bitrfm}
. "$RFM_STATE/env.sh"
export DOTNET_CLI_UI_LANGUAGE=en DOTNET_NOLOGO=1 DOTNET_CLI_TELEMETRY_OPTOUT=1
export NUGET_PACKAGES=${NUGET_PACKAGES:-$HOME/.nuget/packages} DOTNET_CLI_HOME=${DOTNET_CLI_HOME:-$HOME}
SCRATCH=$(mktemp -d)
trap 'rm -rf "$SCRATCH"' EXIT
run() { HOME=$SCRATCH dotnet test "$ROOT/tests/ObvoMex.Tests/ObvoMex.Tests.vbproj" "$@"; }
if [ -n "${DISPLAY:-}" ]; then
  run "$@" > "$SCRATCH/out.log" 2>&1
else
  xvfb-run -a -s "-screen 0 1280x1024x24" bash -c "$(declare -f run); ROOT='$ROOT' SCRATCH='$SCRATCH' run $*" > "$SCRATCH/out.log" 2>&1
fi
rc=$?
grep -vE "warning|^\s*$" "$SCRATCH/out.log" | grep -E -A30 "^\s*Failed |error" | head -300
summary=$(grep -E "(Passed|Failed)! +- " "$SCRATCH/out.log" | tail -1)
passed=$(sed -n 's/.*Passed: *\([0-9]*\).*/\1/p' <<< "$summary")
failed=$(sed -n 's/.*Failed: *\([0-9]*\).*/\1/p' <<< "$summary")
if [ -z "$summary" ]; then
  tail -40 "$SCRATCH/out.log"
  echo "0 passed, 0 failed (the tests did not run)"
  exit 1
fi
echo "${passed:-0} passed, ${failed:-0} failed"
[ "$rc" -eq 0 ] && [ "${failed:-0}" -eq 0 ]
