#!/bin/sh
# Builds everything (the program, the stand-ins in stubs/, the tests) and runs the tests on a
# display of their own: Xvfb with the openbox window manager and the xcompmgr compositor. Settings
# are kept in a new folder each run. The server does not reset when a client leaves (-noreset), as
# a reset while openbox starts can turn the next client away.
set -e
cd "$(dirname "$0")"
dotnet build tests/fenreMex.Tests.vbproj
export MONO_IOMAP=all MONO_XSYNC=1 XDG_DATA_HOME="$(mktemp -d)"
xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" sh -c '
    openbox &
    until xprop -root _NET_SUPPORTING_WM_CHECK | grep -q window; do sleep 0.2; done
    xcompmgr &
    until xwininfo -root -children | grep -q xcompmgr; do sleep 0.2; done
    mono tests/bin/Debug/net48/nunit3-console.exe tests/bin/Debug/net48/fenreMex.Tests.dll --inprocess --noresult'
