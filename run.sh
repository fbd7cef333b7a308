#!/usr/bin/env bash
# bash run.sh test : installs what this machine lacks, builds, and runs the tests under Xvfb.
set -e
cd "$(dirname "$0")"
command -v mono >/dev/null && command -v xvfb-run >/dev/null && command -v xauth >/dev/null ||
    { apt-get update && apt-get install -y mono-complete xvfb xauth; }
case "$1" in
    test) xvfb-run -a dotnet test tests ;;
    *) echo "usage: bash run.sh test" >&2; exit 2 ;;
esac
