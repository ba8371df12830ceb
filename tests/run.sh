#!/usr/bin/env bash
# Builds the program, the controller stand-in and its pty shim, then runs every test under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
bash stubs/Controller/controller.sh --build
export LD_PRELOAD="$PWD/stubs/Controller/bin/libptyioctl.so" MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/CP700Tool.Tests "$@"
