#!/bin/bash
# Builds if needed and starts DendroTools from the run folder run/ (see README).
set -e
cd "$(dirname "$0")"
bash build.sh
cd run
export MONO_IOMAP=all
exec mono DendroTools.exe
