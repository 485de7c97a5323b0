#!/bin/sh
# Lays down the program's shared data folder (DataPath = CommonApplicationData\Syranor\Webbookbinder,
# which is /usr/share/Syranor/Webbookbinder under Mono): Lang, Templates and ColorScheme.wbdc.
# Files already there are kept (-n), so edited languages, saved templates and colour schemes survive.
set -e
DEST="${1:-/usr/share/Syranor/Webbookbinder}"
SRC="$(dirname "$0")/WindowsApp/shareddata"
mkdir -p "$DEST/Templates/User Templates"
cp -Rn "$SRC/." "$DEST/"
