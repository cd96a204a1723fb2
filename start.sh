#!/bin/bash
# Starts the program on the X display with the stand-ins of stubs/ in place of Windows: the
# stand-in taskbar where none runs, ended again when the program closes, and libuser32.so.
cd "$(dirname "$0")"
if ! xwininfo -root -children | grep -q '"Shell_TrayWnd")'; then
    stubs/taskbar & bar=$!
fi
LD_LIBRARY_PATH="$PWD/stubs" mono 002_TestProject/src/bin/Debug/net48/TestProject.exe
[ -z "$bar" ] || kill $bar
