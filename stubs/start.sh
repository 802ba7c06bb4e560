#!/usr/bin/env bash
# Starts one of the programs as a user would, with the stand-ins of stubs/ (see README):
#   stubs/start.sh SmartDAQ|ioControl|pwmGenerator [board.py options]
# Builds the native stand-ins when missing, starts the board stand-in unless one runs, starts
# Xvfb when there is no DISPLAY, and runs the program from its output folder through the launcher.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
name=$1; shift || true
case $name in
  SmartDAQ) dir=001_SmartDAQ ;;
  ioControl) dir=002_ioControl ;;
  pwmGenerator) dir=003_pwmGenerator ;;
  *) echo "usage: $0 SmartDAQ|ioControl|pwmGenerator [board options]" >&2; exit 2 ;;
esac
native=$root/stubs/native
"$native/build.sh"
exe=$root/$dir/src/bin/Debug/net48/$name.exe
launcher=$root/stubs/Launcher/bin/Debug/net48/Launcher.exe
[ -f "$exe" ] && [ -f "$launcher" ] || dotnet build "$root/Programs.sln" >/dev/null
if ! pgrep -f "stubs/device/board.py" >/dev/null; then
  python3 "$root/stubs/device/board.py" "$@" > "${BOARD_LOG:-/tmp/board.log}" 2>&1 &
  sleep 1
fi
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  pgrep -x Xvfb >/dev/null || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 1; }
fi
cd "$(dirname "$exe")"
MONO_IOMAP=all LD_PRELOAD=$native/libptyserial.so LD_LIBRARY_PATH=$native${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH} \
  exec mono "$launcher" "$exe"
