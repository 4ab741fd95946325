#!/usr/bin/env bash
# Builds MoTe, its stand-ins and the tests, then runs the tests under Mono. Without a DISPLAY it
# starts Xvfb with a window manager (forms get activated only under one).
set -eo pipefail
cd "$(dirname "$0")/.."
if [ -z "$DISPLAY" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  pids=$!
  export DISPLAY=:97
  sleep 2
  matchbox-window-manager -use_titlebar no >/dev/null 2>&1 &
  pids="$pids $!"
  trap 'kill $pids' EXIT
fi
dotnet build tests/MoTe.Tests.vbproj -nologo -v quiet
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
set +e
LANG=de_DE.UTF-8 MONO_IOMAP=all mono "$runner" tests/bin/Debug/net48/MoTe.Tests.dll -noshadow -parallel none | tee /tmp/mote-tests.log
rc=${PIPESTATUS[0]}
set -e
awk '/Total: / { gsub(",", ""); for (i = 1; i <= NF; i++) { if ($i == "Total:") t = $(i+1); if ($i == "Errors:") e = $(i+1); if ($i == "Failed:") f = $(i+1) } }
     END { print t - f - e " passed, " f + e " failed" }' /tmp/mote-tests.log
exit $rc
