#!/usr/bin/env bash
# Starts one example program by its folder, e.g. ./start.sh 037_DOSoft, under Mono (with Xvfb when
# no display is set). Build first with ./build-and-test.sh.
set -euo pipefail
cd "$(dirname "$0")"
folder="${1:?usage: ./start.sh <folder, e.g. 037_DOSoft>}"
folder="${folder%/}"
exe=$(find "$folder/src" -path '*/bin/*/Debug/net48/*.exe' -not -name '*.vshost.exe' | head -n 1)
[ -n "$exe" ] || { echo "no program built in $folder: run ./build-and-test.sh first" >&2; exit 1; }
export MONO_IOMAP=all
cd "$(dirname "$exe")"
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$(basename "$exe")"; fi
exec mono "$(basename "$exe")"
