#!/usr/bin/env bash
# Builds AwhVoice with its stand-ins from stubs/, starts the radio stand-in on /dev/ttyUSB0 with
# its front panel in radio.txt, then the program under the current DISPLAY. The radio stops when
# the program ends.
set -euo pipefail
cd "$(dirname "$0")"
bash stubs/build.sh src
[ -f radio.txt ] || echo "14250000 2 120" > radio.txt
socat pty,raw,echo=0,link=/dev/ttyUSB0 EXEC:"mono stubs/radio/bin/Debug/net48/Radio.exe radio.txt" &
radio=$!
trap 'kill $radio' EXIT
until [ -e /dev/ttyUSB0 ] || ! kill -0 $radio; do sleep 0.1; done
LD_PRELOAD=$PWD/src/bin/Debug/net48/libptyline.so mono src/bin/Debug/net48/AwhVoice.exe
