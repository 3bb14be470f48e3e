#!/usr/bin/env bash
# Installs what is missing (Debian packages, as root), makes sure a CUPS printer exists,
# builds the program, its stand-ins and the tests, and runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"

need=()
for p in mono-complete xvfb xauth cups gcc fonts-ipafont openbox; do
    dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends "${need[@]}"
fi

# The program's printer lists come from CUPS: one queue whose output is discarded.
# lpstat -r answers 0 either way, so its words tell whether the scheduler is up.
for _ in $(seq 40); do
    lpstat -r 2>/dev/null | grep -qx 'scheduler is running' && break
    pgrep -x cupsd >/dev/null || cupsd
    sleep 0.25
done
lpstat -p TestPrinter >/dev/null 2>&1 || lpadmin -p TestPrinter -E -v file:///dev/null
lpstat -d 2>/dev/null | grep -q ':' || lpadmin -d TestPrinter

dotnet build tests/Tests.vbproj -nologo -v q

# Under Xvfb a window manager (openbox) activates the windows, as a desktop does.
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'openbox >/dev/null 2>&1 & exec mono \
    "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/Tests.dll -parallel none -noshadow'
