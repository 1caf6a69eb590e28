#!/usr/bin/env bash
# Builds AwhVoice with its stand-ins from stubs/ and starts it under the current DISPLAY.
set -euo pipefail
cd "$(dirname "$0")"
bash stubs/build.sh src
exec mono src/bin/Debug/net48/AwhVoice.exe
