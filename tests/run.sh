#!/bin/bash
# Builds the program, its device stand-in and the tests, then runs the whole suite on a portrait
# device screen (240x320) and the start test again on the square (240x240) and landscape
# (320x240) screens, each on an Xvfb display of its own.
set -e
cd "$(dirname "$0")"
dotnet build MLC2007.Tests.vbproj
for screen in 240x320 240x240 320x240; do
    filter=()
    [ "$screen" = 240x320 ] || filter=(--filter FullyQualifiedName~StartTests)
    xvfb-run -a -s "-screen 0 ${screen}x24 -nolisten tcp" dotnet test MLC2007.Tests.vbproj --no-build "${filter[@]}"
done
