#!/usr/bin/env bash
# Starts eNotice as a user runs it, after `dotnet build eNotice.slnx`: its store in the common
# application data folder (as the installer leaves it on Windows), a display with a system tray,
# the web service stand-in on 127.0.0.1:8731, the browser stand-in first on PATH, then eNotice.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
out=$here/eNotice/bin/Debug/net48
store=/usr/share/eNotice
mkdir -p "$store"
[ -f "$store/MsgData.xml" ] || sqlite3 "$store/MsgData.xml" < "$out/MsgData.sql"
[ -f "$store/UMMID.xml" ] || cp "$out/UMMID.xml" "$store/"
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1024x768x24 & export DISPLAY=:99; sleep 1
fi
trayer --edge bottom --align right --widthtype pixel --width 120 --height 32 &
(cd "$here/stubs/eNoticeService/bin/Debug/net48" && exec mono eNoticeService.exe http://127.0.0.1:8731/) &
export PATH="$here/stubs/browser:$PATH" MONO_IOMAP=all
cd "$out" && exec mono eNotice.exe
