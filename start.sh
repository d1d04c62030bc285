#!/bin/sh
# Starts fenreMex (built by test.sh) under Mono. Without a display it runs on a virtual one: Xvfb
# with the openbox window manager and the xcompmgr compositor; the server does not reset when a
# client leaves (-noreset), as a reset while openbox starts can turn the next client away.
cd "$(dirname "$0")/src/bin/Debug/net48" || exit 1
export MONO_IOMAP=all MONO_XSYNC=1 PATH="$(cd ../../../../stubs/explorer && pwd):$PATH"
if [ -n "$DISPLAY" ]; then exec mono fenreMex.exe; fi
exec xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" sh -c '
    openbox &
    until xprop -root _NET_SUPPORTING_WM_CHECK | grep -q window; do sleep 0.2; done
    xcompmgr &
    until xwininfo -root -children | grep -q xcompmgr; do sleep 0.2; done
    exec mono fenreMex.exe'
