#!/bin/sh
# Start script: does the Windows host's part of a double-click on Timemachine.exe, and nothing else.
# A display with a system tray when none is there (Xvfb and trayer), Windows paths mapped
# (MONO_IOMAP=all), a Desktop folder in the home folder, the browser stand-in where the program
# looks for it, then mono Timemachine.exe from the exe's own folder. Build first: dotnet build src
here=$(cd "$(dirname "$0")" && pwd)
export MONO_IOMAP=all
mkdir -p "$HOME/Desktop"
mkdir -p "/Program Files/Internet Explorer" && cp "$here/iexplore.exe" "/Program Files/Internet Explorer/" ||
  echo "start: /Program Files is not writable: the home-page button finds no browser" >&2
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:57
  Xvfb $DISPLAY -screen 0 1024x768x24 -nolisten tcp & xvfb=$!
  sleep 1
  trayer --edge bottom & tray=$!
  trap 'kill $tray $xvfb' EXIT
  echo "start: display $DISPLAY, with a system tray"
fi
cd "$here/../src/bin/Debug/net48" && mono Timemachine.exe
