#!/usr/bin/env bash
# Builds the project named (src or tests) and the radio stand-in, and puts the native stand-ins
# beside the project's assemblies.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build "$1" -nologo -v q
dotnet build stubs/radio -nologo -v q
gcc -shared -fPIC -o "$1/bin/Debug/net48/libuser32.so" stubs/user32/user32.c -lX11 -lpthread
gcc -shared -fPIC -o "$1/bin/Debug/net48/libptyline.so" stubs/radio/ptyline.c -ldl
