#!/usr/bin/env bash
# Runs a command on a fresh X display (Xvfb, 1024x768, without MIT-SHM, under which Mono leaves
# large pictures unpainted) with the fluxbox window manager (no toolbar), which keeps DRSS's owned
# forms above their owner and, as on Windows, lets them move past the screen's edges; the picom
# compositor, so that, as on Windows' composited desktop, a form moving over the screen saver
# leaves what was drawn beneath it (fluxbox sets an opacity of its own on each window's frame, so a
# form's Opacity shows only at times); and an xclip owner holding text on the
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
# fluxbox keeps its files in a HOME of its own (else it writes ~/.fluxbox): the config version stops
# its config updater, the toolbar would show until the screen saver maps, and with no background
# it makes no wallpaper call, which fails here and pops up an error window.
wmhome=/tmp/drss-fluxbox-$n
mkdir -p $wmhome/.fluxbox
printf 'session.configVersion: 13\nsession.screen0.toolbar.visible: false\n' > $wmhome/.fluxbox/init
echo 'background: none' > $wmhome/.fluxbox/overlay
HOME=$wmhome fluxbox >/dev/null 2>&1 &
wm=$!
picom --backend xrender --no-fading-openclose >/dev/null 2>&1 &
comp=$!
echo DRSS | xclip -selection clipboard -loops 1000000 >/dev/null 2>&1 &
clip=$!
sleep 1
echo "display $DISPLAY" >&2
"$@"
rc=$?
# fluxbox may hang on a TERM signal, so it is killed outright.
{ kill -KILL $wm; wait $wm; } 2>/dev/null
kill $clip $comp $xvfb 2>/dev/null
wait 2>/dev/null
exit $rc
