#!/usr/bin/env bash
# Runs the installer (004_preinstall: the custom action preinstall.dll) the way the setup runs it:
# through InstallUtil, with the setup's parameters. Mono's own installutil cannot pass them (see
# stubs/InstallUtil/InstallUtil.vb), so this uses the InstallUtil stand-in. Build first:
#   dotnet build 004_preinstall/src/preinstall.vbproj
# (it builds 005's form, the SMO stand-in and the InstallUtil stand-in with it).
#
#   scripts/installer.sh [--uninstall] TARGETDIR [/name=value ...]
#
# TARGETDIR  the site's folder, as laid out before the custom action runs: the installer writes
#            App_Data/ustawienia.xml there and reads its scripts from bin/.
# Parameters the installer reads (Installer.vb), set from the environment:
#   radioB   RADIOB, default 1: a full install writes it to parameter 8, the B2B mode: "1" writes
#            TAK (the shop open to signed-in clients only, guests get b2b.aspx), else NIE (open to
#            all). So the default makes a shop closed to guests; RADIOB=0 an open one.
#   iisv     IISV, default "#7": the IIS version tag; its second character is IIS's major version,
#            which picks the account Commit grants App_Data and Obrazki to (cacls, Windows only:
#            here it fails, and Commit goes on, as it does on any error there).
# More /name=value parameters go on to the installer's context as they are.
# The installer shows the instance dialog and message boxes: on $DISPLAY, or without one on a
# virtual screen (Xvfb) on ${XVFB_DISPLAY:-:99}, started here when none runs there.
# Screenshot meanwhile: import -display :99 -window root /tmp/installer.png
set -euo pipefail
cd "$(dirname "$0")/.."

ODINSTALUJ=()
if [ "${1:-}" = "--uninstall" ]; then ODINSTALUJ=(/uninstall); shift; fi
if [ $# -lt 1 ]; then
    sed -n "2,22p" "$0" >&2
    exit 2
fi
TARGETDIR="$(cd "$1" && pwd)/"
shift

INSTALLUTIL=stubs/InstallUtil/bin/Debug/net48/InstallUtil.exe
DLL=004_preinstall/src/bin/Debug/net48/preinstall.dll
for f in "$INSTALLUTIL" "$DLL"; do
    if [ ! -f "$f" ]; then
        echo "$f is missing: dotnet build 004_preinstall/src/preinstall.vbproj" >&2
        exit 1
    fi
done

. scripts/display.sh

# The installer builds its paths with backslashes (TARGETDIR & "App_Data\ustawienia.xml").
export MONO_IOMAP=all
mono "$INSTALLUTIL" "${ODINSTALUJ[@]}" "/TARGETDIR=$TARGETDIR" \
    "/radioB=${RADIOB:-1}" "/iisv=${IISV:-#7}" "$@" "$DLL"
