#!/usr/bin/env bash
# Builds both parts, then under Xvfb either runs all the
# tests (./run.sh test) or starts the program (./run.sh start).
set -euo pipefail
cd "$(dirname "$0")"

case "${1:-}" in
  test)
    dotnet build Obmeto.Tests/Obmeto.Tests.vbproj
    packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: *//')
    # The tests get a home of their own: the options file and the wallpaper live under it.
    home=$(mktemp -d)
    HOME=$home xvfb-run -a -s "-screen 0 1280x1024x24" mono \
      "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
      Obmeto.Tests/bin/Debug/net48/Obmeto.Tests.dll -parallel none ;;
  start)
    dotnet build 002_ObmetoWallpaperChanger/src/ObmetoWallpaperChanger.vbproj
    xvfb-run -a -s "-screen 0 1280x1024x24" mono \
      002_ObmetoWallpaperChanger/src/bin/Debug/net48/ObmetoWallpaperChanger.exe ;;
  *) echo "usage: ./run.sh test|start" >&2; exit 2 ;;
esac
