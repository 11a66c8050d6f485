#!/usr/bin/env bash
# Starts the program (its Login window) with the users' regional settings; under Xvfb where
# there is no screen.
set -e
cd "$(dirname "$0")"
bash setup.sh
export LANG=es_NI.UTF-8 MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then
  exec mono src/bin/Debug/net48/WindowsApplication1.exe
fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/net48/WindowsApplication1.exe
