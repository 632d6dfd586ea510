#!/usr/bin/env bash
# Builds both parts and the desktop stand-in of stubs/, then under Xvfb either runs all the
# tests (./run.sh test) or starts the program (./run.sh start).
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p build
gcc -shared -fPIC -Wall -o build/libuser32.so stubs/user32.c
export LD_LIBRARY_PATH="$PWD/build${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all

# The per-user key that every Windows desktop has; Mono's registry lacks it until its folder exists.
desktop_key() { mkdir -p "$1/.mono/registry/CurrentUser/control panel/desktop"; }

case "${1:-}" in
  test)
    dotnet build Obmeto.Tests/Obmeto.Tests.vbproj
    packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: *//')
    # The tests get a home of their own: the options file and the wallpaper live under it. They run
    # in the runner's own domain: Mono's unloading of a test domain at the end can hang the runner.
    home=$(mktemp -d)
    desktop_key "$home"
    HOME=$home xvfb-run -a -s "-screen 0 1280x1024x24" mono \
      "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
      Obmeto.Tests/bin/Debug/net48/Obmeto.Tests.dll -parallel none -noappdomain ;;
  start)
    dotnet build Obmeto.WallpaperChanger/ObmetoWallpaperChanger.vbproj
    desktop_key "$HOME"
    xvfb-run -a -s "-screen 0 1280x1024x24" mono \
      Obmeto.WallpaperChanger/bin/Debug/net48/ObmetoWallpaperChanger.exe ;;
  *) echo "usage: ./run.sh test|start" >&2; exit 2 ;;
esac
