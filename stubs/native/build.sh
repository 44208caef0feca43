#!/bin/sh
# Builds the native stand-ins for user32 and winmm beside this script; Mono finds them through
# LD_LIBRARY_PATH.
set -e
cd "$(dirname "$0")"
cc -shared -fPIC -o libuser32.so user32.c -lXss -lX11
cc -shared -fPIC -o libwinmm.so winmm.c
