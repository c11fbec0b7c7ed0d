#!/usr/bin/env bash
# Starts BitRFM against the sample database (DSN RFMDB) on the current X display.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
bash "$ROOT/scripts/host-setup.sh"
. "${RFM_STATE:-/var/tmp/bitrfm}/env.sh"
DOTNET_CLI_UI_LANGUAGE=en dotnet build -nologo -v q "$ROOT/src/ObvoMex.vbproj" >/dev/null
cd "$ROOT/src/bin/Debug/net48"
exec mono BitRFM.exe "$@"
