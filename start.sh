#!/usr/bin/env bash
# Starts the program (build it first with ./build-and-test.sh): on the user's display when
# DISPLAY is set, else under xvfb-run with a window manager (openbox) that activates the
# windows as a desktop does. MONO_IOMAP=all lets the code's backslash paths work.
cd "$(dirname "$0")"
export MONO_IOMAP=all
exe=src/bin/Debug/net48/WindowsApplication1.exe
if [ -n "${DISPLAY:-}" ]; then
    exec mono "$exe"
else
    exec xvfb-run -a -s "-screen 0 1280x1024x24" sh -c "openbox >/dev/null 2>&1 & exec mono '$exe'"
fi
