#!/usr/bin/env bash
# Builds Retr0 Tool and starts it under Mono, in a new scratch working folder with a Desktop folder
# of its own (under Xvfb when there is no display). Its download comes from the files-server
# stand-in of stubs/, on 127.0.0.1 and port RETR0_PORT (default 8700), serving the folder given
# (one that holds Retr0-Files; default stubs/sample); it stops when the program ends.
# Usage: ./start.sh [FOLDER]
set -eu
here=$(cd "$(dirname "$0")" && pwd)
served=$(cd "${1:-$here/stubs/sample}" && pwd)
port=${RETR0_PORT:-8700}
dotnet build "$here/src/Retr0.vbproj" -nologo -v q
dotnet build "$here/stubs/FilesServer/FilesServer.vbproj" -nologo -v q
run=$(mktemp -d)
mkdir "$run/Desktop"
cp -r "$here/src/bin/Debug/net48" "$run/app"
sed -i "s#https://files.example/#http://127.0.0.1:$port/#" "$run/app/Retr0.exe.config"
echo "Working folder: $run; Desktop folder: $run/Desktop; serving $served on 127.0.0.1:$port"
mono "$here/stubs/FilesServer/bin/Debug/net48/FilesServer.exe" "$port" "$served" &
trap "kill $!" EXIT
cd "$run"
export XDG_DESKTOP_DIR="$run/Desktop" MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
    mono app/Retr0.exe
else
    xvfb-run -a mono app/Retr0.exe
fi
