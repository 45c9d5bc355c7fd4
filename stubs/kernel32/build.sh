#!/bin/sh
# Builds the kernel32 INI stand-in as libkernel32.so beside this script.
# Run programs with LD_LIBRARY_PATH set to this folder so Mono finds it for Lib "kernel32".
set -e
cd "$(dirname "$0")"
gcc -shared -fPIC -O2 -Wall -o libkernel32.so kernel32.c
