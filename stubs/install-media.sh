#!/bin/bash
# Lays out an install media folder as GardaRen runs from it: GardaRen.exe, the installer stand-in
# as setup.exe and setup03.exe, Setup32.ini, Setup64.ini and a "program files" folder.
#   stubs/install-media.sh FOLDER    (after the build)
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
mkdir -p "$1/program files" "$1/C:/Temp"
cp "$root"/002_GardaRen/src/bin/Debug/net48/*.exe "$root"/002_GardaRen/src/bin/Debug/net48/*.dll "$1/"
cp "$root/stubs/InstallerSetup/bin/Debug/net48/setup.exe" "$1/setup.exe"
cp "$root/stubs/InstallerSetup/bin/Debug/net48/setup.exe" "$1/setup03.exe"
cp "$root"/stubs/InstallerSetup/Setup32.ini "$root"/stubs/InstallerSetup/Setup64.ini "$1/"
