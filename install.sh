#!/usr/bin/env bash
# Installs on Debian what is needed to build, start and test the program.
set -e
MANCA=0
command -v mono >/dev/null || MANCA=1
command -v xvfb-run >/dev/null || MANCA=1
command -v xmessage >/dev/null || MANCA=1
[ -e /usr/lib/libgdiplus.so ] || MANCA=1
/usr/bin/python3 -c "import pyftpdlib" 2>/dev/null || MANCA=1
if [ $MANCA = 1 ]; then
    export DEBIAN_FRONTEND=noninteractive
    apt-get update
    apt-get install -y mono-complete xvfb xauth libgdiplus x11-utils python3-pyftpdlib
fi
