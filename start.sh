#!/bin/sh
# Starts fenreMex (built by test.sh) under Mono. Without a display it runs on a virtual one: Xvfb
# with the openbox window manager.
cd "$(dirname "$0")/src/bin/Debug/net48" || exit 1
export MONO_IOMAP=all MONO_XSYNC=1 PATH="$(cd ../../../../stubs/explorer && pwd):$PATH"
if [ -n "$DISPLAY" ]; then exec mono fenreMex.exe; fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox & exec mono fenreMex.exe'
