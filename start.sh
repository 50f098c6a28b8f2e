#!/usr/bin/env bash
# Builds the program if needed and starts it with mono from its output folder, on the display in
# DISPLAY, with the stand-ins of stubs/ (a copy of the sample tracker folder, explorer.exe, fonts).
set -e
here="$(cd "$(dirname "$0")" && pwd)"
out="$here/src/bin/Debug/net48"
dotnet build "$here/src/GARVEVEL.vbproj" -nologo -v q
[ -d "$out/tracker" ] || cp -r "$here/stubs/tracker" "$out/tracker"
cd "$out"
export MONO_IOMAP=all FONTCONFIG_FILE="$here/stubs/fonts.conf" PATH="$here/stubs/path:$PATH"
exec mono GARVEVEL.exe "$@"
