#!/bin/bash
# Builds MLC2007 and starts it on an Xvfb screen of the device's size: portrait 240x320 (the
# default), square 240x240 or landscape 320x240, on display $MLC_DISPLAY (:20 unless set), with
# the browser stand-in of stubs/ on PATH and the Tahoma of fonts.conf. As the device's shell
# did, it puts the program's window at the screen's top-left corner.
set -e
root=$(cd "$(dirname "$0")" && pwd)
case "${1:-portrait}" in
    portrait) screen=240x320 ;;
    square) screen=240x240 ;;
    landscape) screen=320x240 ;;
    *) echo "usage: bash start.sh [portrait|square|landscape]" >&2; exit 2 ;;
esac
display=${MLC_DISPLAY:-:20}
dotnet build "$root/src/MLC2007.vbproj" -nologo -v quiet
Xvfb "$display" -screen 0 "${screen}x24" -nolisten tcp &
xvfb=$!
trap 'kill $xvfb' EXIT
sleep 1
DISPLAY=$display xdotool search --sync --onlyvisible --name "MLC 2007 SP" windowmove 0 0 &
PATH="$root/stubs:$PATH" DISPLAY=$display FONTCONFIG_FILE="$root/fonts.conf" mono "$root/src/bin/Debug/net48/MLC2007.exe"
