#!/usr/bin/env bash
# Builds Retr0 Tool and starts it under Mono, in a new scratch working folder with a Desktop folder
# of its own (under Xvfb when there is no display).
set -eu
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/src/Retr0.vbproj" -nologo -v q
run=$(mktemp -d)
mkdir "$run/Desktop"
echo "Working folder: $run; Desktop folder: $run/Desktop"
cd "$run"
export XDG_DESKTOP_DIR="$run/Desktop" MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
    mono "$here/src/bin/Debug/net48/Retr0.exe"
else
    xvfb-run -a mono "$here/src/bin/Debug/net48/Retr0.exe"
fi
