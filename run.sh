#!/usr/bin/env bash
# Installs what this machine lacks, builds, and starts the geocoding-server stand-in; then
#   bash run.sh test               runs the tests under Xvfb
#   bash run.sh example [ADDRESS]  runs the example host program, on $DISPLAY or else under Xvfb
# The server stops when they end.
set -e
cd "$(dirname "$0")"
command -v mono >/dev/null && command -v xvfb-run >/dev/null && command -v xauth >/dev/null ||
    { apt-get update && apt-get install -y mono-complete xvfb xauth; }
export GMAPSX_GEOCODER=${GMAPSX_GEOCODER:-127.0.0.1:8765} MONO_BROWSER_ENGINE=webkit
dotnet build stubs/GeoServer -v q -nologo
mono stubs/GeoServer/bin/Debug/net48/GeoServer.exe &
trap 'kill $!' EXIT
case "$1" in
    test)
        dotnet build tests -v q -nologo
        xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" mono tests/bin/Debug/net48/xunit.console.exe tests/bin/Debug/net48/GMapsX.Tests.dll -parallel none -appdomains denied ;;
    example)
        dotnet build example -v q -nologo
        shift
        cd example/bin/Debug/net48
        if [ -n "$DISPLAY" ]; then mono GMapsXExample.exe "$@"
        else xvfb-run -a -s "-screen 0 1400x800x24 -noreset" mono GMapsXExample.exe "$@"; fi ;;
    *) echo "usage: bash run.sh test | bash run.sh example [ADDRESS ...]" >&2; exit 2 ;;
esac
