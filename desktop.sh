#!/usr/bin/env bash
# Runs a command on a fresh X display with the openbox window manager, so DRSS's owned forms
# stack as on Windows, and with an xclip owner holding text on the CLIPBOARD selection, standing
# in for the Windows clipboard, which always answers. MONO_IOMAP=all lets DRSS's backslash paths
# stand. The display is ended when the command ends.
#   ./desktop.sh mono src/bin/Release/net48/DRSS.exe /s
set -u
n=${DRSS_DISPLAY:-42}
while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
Xvfb :$n -screen 0 1024x768x24 -nolisten tcp >/dev/null 2>&1 &
xvfb=$!
export DISPLAY=:$n MONO_IOMAP=all
for i in $(seq 50); do xdpyinfo >/dev/null 2>&1 && break; sleep 0.1; done
openbox >/dev/null 2>&1 &
wm=$!
echo DRSS | xclip -selection clipboard -loops 1000000 >/dev/null 2>&1 &
clip=$!
sleep 1
echo "display $DISPLAY" >&2
"$@"
rc=$?
kill $clip $wm $xvfb 2>/dev/null
wait 2>/dev/null
exit $rc
