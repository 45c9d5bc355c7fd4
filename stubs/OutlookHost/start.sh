#!/bin/bash
# Starts the Outlook host stand-in (OutlookHost.exe) with the add-in laid out as an installed one: the add-in dll
# and the Preferences program (001's RENRAVELCollab2010Page.exe, when built) beside the host; the machine-wide
# settings folder the installer leaves (CommonApplicationData\Collaboration Addin, /usr/share/Collaboration Addin
# under Mono) seeded from the shipped folder; the Windows version file where OutAddin.OSVersion reads
# c:\windows\system32\kernel32.dll; the Web Dialogs server stand-in on 127.0.0.1:$WD_PORT (default 8085).
# The per-user settings live in <run folder>/config (XDG_CONFIG_HOME), so a new run folder is a first start.
# Usage: stubs/OutlookHost/start.sh [11|12|14] [run folder]    - commands on stdin; needs X (xvfb-run or DISPLAY)
set -e
here="$(cd "$(dirname "$0")" && pwd)"; root="$(cd "$here/../.." && pwd)"
ver="${1:-14}"; run="${2:-/tmp/outlookhost}"; bin="$here/bin/Debug/net48"
for s in kernel32 user32; do [ -f "$root/stubs/$s/lib${s^^}.so" ] || [ -f "$root/stubs/$s/lib$s.so" ] || bash "$root/stubs/$s/build.sh"; done
for p in OutlookHost WindowsVersion WebDialogsServer; do
  ls "$root/stubs/$p/bin/Debug/net48/"*.exe "$root/stubs/$p/bin/Debug/net48/kernel32.dll" >/dev/null 2>&1 || dotnet build "$root/stubs/$p" >/dev/null
done
cp "$root"/001_CysaNexCollaborationProperties/src/bin/Debug/net48/RENRAVELCollab2010Page.exe* "$bin/" 2>/dev/null ||
  echo "001 is not built: Preferences finds no RENRAVELCollab2010Page.exe"
mkdir -p "/usr/share/Collaboration Addin"
cp -r "$root/001_CysaNexCollaborationProperties/Collaboration Addin/." "/usr/share/Collaboration Addin/"
# MONO_IOMAP checks c:\windows\system32\kernel32.dll at ./c:/windows/system32, Mono's version reader opens the literal name
ver_dll="$root/stubs/WindowsVersion/bin/Debug/net48/kernel32.dll"
mkdir -p "$run/c:/windows/system32" "$run/config"
cp "$ver_dll" "$run/c:/windows/system32/kernel32.dll"; cp "$ver_dll" "$run/c:\\windows\\system32\\kernel32.dll"
mono "$root/stubs/WebDialogsServer/bin/Debug/net48/WebDialogsServer.exe" "${WD_PORT:-8085}" > "$run/webdialogs.log" 2>&1 &
wd=$!; trap 'kill $wd 2>/dev/null' EXIT
cd "$run"
MONO_IOMAP=all XDG_CONFIG_HOME="$run/config" LD_LIBRARY_PATH="$root/stubs/kernel32:$root/stubs/user32${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" \
  mono "$bin/OutlookHost.exe" "$ver"
