#!/usr/bin/env bash
# Starts the master objects tool (005_TworzenieMasterObjects) under Mono, built before by
#   dotnet build 005_TworzenieMasterObjects/src/TworzenieMasterObjects.vbproj
# It opens its window on $DISPLAY; without one it uses a virtual screen (Xvfb) on display
# ${XVFB_DISPLAY:-:99}, started here when none runs there, and stopped when the tool ends.
# Screenshot meanwhile: import -display :99 -window root /tmp/tool.png
set -euo pipefail
cd "$(dirname "$0")/.."

EXE=005_TworzenieMasterObjects/src/bin/Debug/net48/TworzenieMasterObjects.exe
if [ ! -f "$EXE" ]; then
    echo "$EXE is missing: dotnet build 005_TworzenieMasterObjects/src/TworzenieMasterObjects.vbproj" >&2
    exit 1
fi

. scripts/display.sh

export MONO_IOMAP=all
mono "$EXE" "$@"
