#!/bin/sh
# Stand-in for the desktop's registry keys: Windows always has HKCU\Control Panel\Desktop and
# HKCU\Control Panel\Colors, Mono's registry (~/.mono/registry) starts without them. This creates
# each with Windows' defaults where it is missing.
root="$HOME/.mono/registry/CurrentUser/control panel"
key() {
    [ -f "$root/$1/values.xml" ] && return
    mkdir -p "$root/$1"
    printf '<values>\n%s\n</values>\n' "$2" > "$root/$1/values.xml"
}
key desktop '<value name="Wallpaper" type="string"></value>
<value name="WallpaperStyle" type="string">0</value>
<value name="TileWallpaper" type="string">0</value>'
key colors '<value name="Background" type="string">58 110 165</value>'
