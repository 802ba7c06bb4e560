#!/usr/bin/env bash
# Builds the native stand-ins beside their sources when they are missing.
set -e
native=$(cd "$(dirname "$0")" && pwd)
[ -f "$native/libptyserial.so" ] || gcc -shared -fPIC -O2 -o "$native/libptyserial.so" "$native/ptyserial.c" -ldl
[ -f "$native/libkernel32.so" ] || gcc -shared -fPIC -O2 -o "$native/libkernel32.so" "$native/kernel32.c"
