#!/bin/sh
# Builds libUSER32.so, the name under which Mono finds a Declare ... Lib "USER32" (see user32.c).
# Output: libUSER32.so beside this script. Put it beside the add-in's dll (Mono probes the calling assembly's folder) or on LD_LIBRARY_PATH.
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -Wall -o libUSER32.so user32.c
