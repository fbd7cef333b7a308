#!/usr/bin/env bash
# bash run.sh test : installs what this machine lacks, builds, starts the geocoding-server stand-in
# and runs the tests under Xvfb; the server stops when they end.
set -e
cd "$(dirname "$0")"
command -v mono >/dev/null && command -v xvfb-run >/dev/null && command -v xauth >/dev/null ||
    { apt-get update && apt-get install -y mono-complete xvfb xauth; }
export GMAPSX_GEOCODER=${GMAPSX_GEOCODER:-127.0.0.1:8765}
dotnet build stubs/GeoServer -v q -nologo
mono stubs/GeoServer/bin/Debug/net48/GeoServer.exe &
trap 'kill $!' EXIT
case "$1" in
    test) xvfb-run -a dotnet test tests ;;
    *) echo "usage: bash run.sh test" >&2; exit 2 ;;
esac
