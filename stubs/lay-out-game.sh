#!/usr/bin/env bash
# Stand-in for the installed game (a host program that is not rebuilt here): lays out, in the
# current folder, placeholder map files at the paths that Form1.vb builds for a drive letter.
# Under Mono such a path is one file name, backslashes and colon included (shared/NOTES.md).
# Usage: bash lay-out-game.sh [drive letter, C when none is given]
set -eu
drive=${1:-C}
games="$drive:\\Program Files\\Microsoft Games"
for map in beavercreek bloodgulch boardingaction carousel chillout damnation dangercanyon \
    deathisland gephyrophobia hangemhigh icefields infinity longest prisoner putput ratrace \
    sidewinder timberland wizard; do
    printf '%s\n' "$map.map" > "$games\\Halo\\maps\\$map.map"
done
# The trial edition holds the one map that the installer accepts for it.
printf '%s\n' "bloodgulch.map" > "$games\\Halo Trial\\maps\\bloodgulch.map"
