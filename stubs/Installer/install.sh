#!/bin/sh
# Stand-in for the Windows Installer package ReisekostenSetup6.msi: lays the built TeltaVan program into a folder,
# creates the databases the package shipped (from the SQL in 001_TeltaVan/Schema, with sqlite3) where the program
# reads them, and runs the program's own InstallClass (via InstallUtil/InstallUtil.vb, the InstallUtil stand-in) with the
# parameters the package passed, so the registry values come from the program's code.
# Usage: install.sh [file.msi] [TARGETDIR=dir | dir] [ALLUSERS=1] [msiexec switches such as /i /qn, ignored]
# The target defaults to the folder of an earlier install (registry InstallDir), else $HOME/TeltaVan. Needs root
# (CommonApplicationData is /usr/share under Mono), sqlite3, mono, xvfb-run without a DISPLAY, dotnet to build.
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
REPO=$(cd "$HERE/../.." && pwd)
REG=$(find "${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine" -ipath '*software/jalsavel/reisekosten_net20_10/values.xml' 2>/dev/null | head -1)
OLD=$( [ -z "$REG" ] || sed -n '/name="InstallDir"/{n;s/.*>\(.*\)<\/value>.*/\1/p}' "$REG")
TARGET="${OLD:-$HOME/TeltaVan}"; ALLUSERS=1; SOURCEDIR="$HERE"   # default: the folder of an earlier install
for a in "$@"; do
  case "$a" in
    *.msi|*.MSI) SOURCEDIR=$(dirname "$a") ;;   # the package file itself: its content is not read
    TARGETDIR=*|targetdir=*) TARGET=$(printf '%s' "${a#*=}" | sed 's/^"//; s/"$//') ;;
    ALLUSERS=*|allusers=*) ALLUSERS="${a#*=}" ;;
    /*=*|*=*|-*) ;;                                           # other MSI properties and msiexec switches
    /i|/I|/q|/qn|/qb|/qr|/qf|/quiet|/passive|/norestart) ;;
    *) TARGET="$a" ;;
  esac
done
TARGET=$(mkdir -p "$TARGET" && cd "$TARGET" && pwd)
BUILD="${TELTAVAN_BUILD:-$REPO/001_TeltaVan/src/bin/Debug/net48}"     # the build output to lay out
SCHEMA="$REPO/001_TeltaVan/Schema"
PROGRAMDATA=/usr/share                                          # Environment.SpecialFolder.CommonApplicationData under Mono
DATA="$PROGRAMDATA/JalsaVel/Reisekosten"

[ -f "$BUILD/TeltaVan.exe" ] || dotnet build "$REPO/001_TeltaVan/src/TeltaVan.vbproj"
echo "Installing TeltaVan into $TARGET"
cp -r "$BUILD"/. "$TARGET"/
ln -sf TeltaVan.exe "$TARGET/Reisekosten6.exe"                  # the package's name for the program (InstallClass, restart)
[ ! -f "$TARGET/TeltaVan.exe.config" ] || ln -sf TeltaVan.exe.config "$TARGET/Reisekosten6.exe.config"

mkdir -p "$DATA/System" "$DATA/Templates" "$DATA/Mandant"      # Mandant: the companies' shortcuts
[ -e "$PROGRAMDATA/Jalsavel" ] || ln -s JalsaVel "$PROGRAMDATA/Jalsavel"   # the code spells it both ways
makedb() { rm -f "$2"; sqlite3 "$2" < "$SCHEMA/$1"; echo "  $2"; }
echo "Creating the databases"
makedb Reisekosten_tmp.sql "$DATA/Templates/Reisekosten_tmp.rkdb"
makedb Pauschalen.sql "$DATA/Templates/Pauschalen.rkdb"
makedb SKR.sql "$TARGET/SKR.rkdb"
if [ -f "$DATA/System/Lizenz.rkdb" ]; then echo "  $DATA/System/Lizenz.rkdb kept"; else makedb Lizenz.sql "$DATA/System/Lizenz.rkdb"; fi
WS="$REPO/002_WSSetupRK/src/bin/Debug/net48/WSSetupRK.exe"
[ ! -f "$WS" ] || cp "$WS" "$DATA/System/"

IU="$HERE/InstallUtil/bin/Debug/net48/InstallUtil.exe"
[ -f "$IU" ] || dotnet build "$HERE/InstallUtil/InstallUtil.vbproj" >/dev/null
echo "Running InstallClass"
RUN="env LANG=de_DE.UTF-8 MONO_IOMAP=all mono $IU"
[ -n "$DISPLAY" ] || RUN="xvfb-run -a $RUN"
$RUN "/Args=$TARGET\\Reisekosten6.exe" "/SourceDir=$SOURCEDIR/" "/AllUsers=$ALLUSERS" "$TARGET/TeltaVan.exe" || \
  echo "  (InstallClass ends with its ngen step, which needs Windows' mscoree.dll and has no counterpart under Mono)"
REG=$(find "${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine" -ipath '*software/jalsavel/reisekosten_net20_10/values.xml' 2>/dev/null | head -1)
if [ -n "$REG" ] && grep -qi 'name="InstallDir"' "$REG" && grep -qi 'name="LocalPath"' "$REG"; then
  echo "Done. Start: cd $TARGET && MONO_IOMAP=all xvfb-run -a mono TeltaVan.exe"
else
  echo "InstallClass did not write InstallDir/LocalPath to the registry" >&2; exit 1
fi
