#!/usr/bin/env bash
# Starts the program with its stand-ins (stubs/services.sh); sign in as admin / 123.
set -e
cd "$(dirname "$0")"
bash setup.sh
stubs/services.sh up dyeing 1433
trap "'$PWD/stubs/services.sh' down 1433" EXIT
cd src/bin/Debug/net48
if [ -n "$DISPLAY" ]; then MONO_IOMAP=all mono dyeing.exe; else MONO_IOMAP=all xvfb-run -a -s "-screen 0 1600x1000x24" mono dyeing.exe; fi
