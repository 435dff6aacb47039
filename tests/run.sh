#!/bin/sh
# Builds the program and its tests, then runs the tests under Mono and Xvfb with the stand-in
# printer; ends with the line "N passed, N failed".
set -e
cd "$(dirname "$0")/.."
sh stubs/printer.sh
dotnet build tests/Tests.vbproj -c Release -nologo -v q
# The runner goes beside the program, whose placeholder pictures are read from its start folder.
out=tests/bin/Release/net48
cp -n "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/* $out/
log=$(mktemp)
# A home of its own: Mono's file dialog starts in the last folder it kept there, which may be gone.
HOME=$(mktemp -d) MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
    mono $out/xunit.console.exe $out/Tests.dll -parallel none -noshadow -noappdomain | tee "$log" || true
awk '/Total:/ { gsub(",", ""); t = $3; e = $5; f = $7; s = $9 }
     END { if (t == "") { print "0 passed, 1 failed"; exit 1 }
           print (t - e - f - s) " passed, " (e + f) " failed, " s " skipped"; exit (e + f > 0) }' "$log"
