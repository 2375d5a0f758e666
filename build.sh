#!/bin/bash
# Builds both programs and the stubs, and lays out the run folder run/ (see README).
set -e
cd "$(dirname "$0")"
for project in 001_DendroTools/src/DendroTools.vbproj 002_DendroToolsSettings/src/DendroToolsSettings.vbproj stubs/WebServer/WebServer.vbproj; do
    dotnet build -nologo -v q -clp:ErrorsOnly "$project" -o run
done
cp 001_DendroTools/R/*.R 002_DendroToolsSettings/R/*.R run/
(cd 001_DendroTools/help && chmcmd DendroToolsUG.hhp > /dev/null 2>&1 && mv DendroToolsUG.chm ../../run/)
[ -f run/settings.dat ] || cp 001_DendroTools/settings.dat run/
mkdir -p "run/C:/DendroToolsR"
