#!/bin/bash
# Builds both programs and the stubs, and lays out the run folder run/ (see README).
set -e
cd "$(dirname "$0")"
for project in DendroTools/src/DendroTools.vbproj DendroToolsSettings/src/DendroToolsSettings.vbproj stubs/WebServer/WebServer.vbproj; do
    dotnet build -nologo -v q -clp:ErrorsOnly "$project" -o run
done
cp DendroTools/R/*.R DendroToolsSettings/R/*.R run/
(cd DendroTools/help && chmcmd DendroToolsUG.hhp > /dev/null 2>&1 && mv DendroToolsUG.chm ../../run/)
[ -f run/settings.dat ] || cp DendroTools/settings.dat run/
mkdir -p "run/C:/DendroToolsR"
