#!/bin/bash
# Builds if needed and starts DendroTools from the run folder run/, with the stand-in web server
# (see README).
set -e
cd "$(dirname "$0")"
bash build.sh
cd run
mono WebServer.exe ../stubs/www 8765 &
trap 'kill $!' EXIT
export MONO_IOMAP=all http_proxy=http://127.0.0.1:8765
mono DendroTools.exe
