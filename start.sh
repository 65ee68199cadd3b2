#!/bin/sh
# Builds and starts EKDERS PUANTAJ under Mono: ./start.sh [database file]
set -e
cd "$(dirname "$0")"
db=""
[ -n "$1" ] && db=$(realpath -m "$1")
dotnet build src/EKDERSPUANTAJ.vbproj -nologo -v q
cd src/bin/Debug/net48
# The reports load C:\windows\fonts\tahoma.ttf and arial.ttf: serve them from Debian's fonts, under the
# literal Windows name and, for MONO_IOMAP, under the mapped path.
mkdir -p C:/windows/fonts
for f in tahoma.ttf:/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf arial.ttf:/usr/share/fonts/truetype/liberation/LiberationSans-Regular.ttf; do
    ln -sf "${f#*:}" "C:\\windows\\fonts\\${f%%:*}"
    ln -sf "${f#*:}" "C:/windows/fonts/${f%%:*}"
done
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
    exec xvfb-run -a -s "-screen 0 1280x1024x24" mono EKDERSPUANTAJ.exe ${db:+"$db"}
fi
exec mono EKDERSPUANTAJ.exe ${db:+"$db"}
