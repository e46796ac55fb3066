#!/usr/bin/env bash
# Starts the program (run ./install.sh first), on Xvfb where there is no display.
cd "$(dirname "$0")/src/bin/Debug/net48"
if [ -n "${DISPLAY:-}" ]; then
  MONO_IOMAP=all exec mono NetworkTest.exe
else
  MONO_IOMAP=all exec xvfb-run -a -s "-screen 0 1280x1024x24" mono NetworkTest.exe
fi
