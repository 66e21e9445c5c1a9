#!/usr/bin/env bash
# Runs a command on a fresh X display (Xvfb, 1024x768, without MIT-SHM, under which Mono leaves
# large pictures unpainted) with the sawfish window manager (without its start-up file, which loads
# a desktop module that Debian's package lacks), which keeps DRSS's owned forms above their owner
# and, as on Windows, lets them move past the screen's edges; the picom compositor, so that, as on
# Windows' composited desktop, a form moving over the screen saver leaves what was drawn beneath
# it; and an xclip owner holding text on the
# CLIPBOARD selection, standing in for the Windows clipboard, which always answers.
# MONO_IOMAP=all lets DRSS's backslash paths stand. The display ends with the command.
#   ./desktop.sh mono src/bin/Release/net48/DRSS.exe /s
set -u
n=${DRSS_DISPLAY:-42}
while [ -e /tmp/.X$n-lock ]; do n=$((n + 1)); done
Xvfb :$n -screen 0 1024x768x24 -nolisten tcp -extension MIT-SHM >/dev/null 2>&1 &
xvfb=$!
export DISPLAY=:$n MONO_IOMAP=all
for i in $(seq 50); do xdpyinfo >/dev/null 2>&1 && break; sleep 0.1; done
sawfish --no-rc >/dev/null 2>&1 &
wm=$!
picom --backend xrender --no-fading-openclose >/dev/null 2>&1 &
comp=$!
echo DRSS | xclip -selection clipboard -loops 1000000 >/dev/null 2>&1 &
clip=$!
sleep 1
echo "display $DISPLAY" >&2
"$@"
rc=$?
kill $wm $clip $comp $xvfb 2>/dev/null
wait 2>/dev/null
exit $rc
