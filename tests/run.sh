#!/usr/bin/env bash
# Builds the programs, the stand-ins and the tests, and runs the tests under Xvfb through the
# launcher (as the programs run), ending with "N passed, N failed".
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
dotnet build Programs.sln -nologo -v q
native=$root/stubs/native
"$native/build.sh"
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:98
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 & xvfb=$!
  trap 'kill $xvfb' EXIT
  sleep 1
fi
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
out=$root/tests/bin/Debug/net48
# the runner runs from the tests' folder, which is then the programs' folder for their files
cp "$packages"/xunit.runner.console/2.9.3/tools/net472/* "$out/"
console=$out/xunit.console.exe
status=0
cd "$out"
MONO_IOMAP=all LD_PRELOAD=$native/libptyserial.so LD_LIBRARY_PATH=$native \
  mono "$root/stubs/Launcher/bin/Debug/net48/Launcher.exe" "$console" "$out/Tests.dll" \
  -noappdomain -parallel none -xml "$out/results.xml" "$@" || status=$?
python3 - "$out/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find("assembly")
print("%d passed, %d failed" % (int(a.get("passed")), int(a.get("failed")) + int(a.get("errors", 0))))
PY
exit $status
